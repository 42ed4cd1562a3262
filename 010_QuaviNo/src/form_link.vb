Public Class form_link
    ''' <summary>
    ''' Prefix for every mapping key in pconfig(). Only "sch_" shows the query panel.
    ''' </summary>
    Public tipo As String = "sch_"
    Public nomedatasource As String = ""
    Private Sub form_link_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = acha_idioma("Vincular campos de banco de dados")
        Me.Icon = Form1.Icon
        If tipo = "sch_" Then
            Label1.Text = acha_idioma("Vincular campos para Agendamento")
            Panel1.Visible = True
        End If

        Button1.Text = acha_idioma(Button1.Text)
        Button2.Text = acha_idioma(Button2.Text)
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
        ' Load the columns now so picking a field can mark its stored column.
        roda_query()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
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
        ' Clear first so a column marked for the previous field does not stay selected when this
        ' field has no mapping.
        ListBox2.SelectedItems.Clear()
        ' The key is tipo plus the field name, e.g. "sch_" & "cor" gives "sch_cor". Button1 and
        ' Button2 build the same key, so the three must keep the same prefix.
        Dim global1 = INI.INIRead(pconfig(), projeto, tipo & ListBox1.SelectedItem)
        ' The stored column is marked only if it exactly matches a listed column name, so it must
        ' be among the query columns loaded by roda_query.
        If Trim(global1) <> "" Then
            For i = 0 To ListBox2.Items.Count - 1
                If ListBox2.Items(i).ToString = global1 Then
                    ListBox2.SetSelected(i, True)
                End If
            Next
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        INI.INIWrite(pconfig(), projeto, tipo & ListBox1.SelectedItem, ListBox2.SelectedItem, False)
        MsgBox(acha_idioma("Campo: ") & ListBox1.SelectedItem & acha_idioma(" associado ao campo: ") & ListBox2.SelectedItem)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        INI.INIDelete(pconfig(), projeto, tipo & ListBox1.SelectedItem)
        MsgBox(acha_idioma("Campo: ") & ListBox1.SelectedItem & acha_idioma(" desvinculado!"))
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub RodarQuerysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RodarQuerysToolStripMenuItem.Click
        roda_query()
    End Sub

    ''' <summary>
    ''' Rebuilds ListBox2 from the column names of the appointment query and then the resource
    ''' query. Both queries run on the one connection resolved here. On any error a message is
    ''' shown, and the list keeps the columns added before the failure.
    ''' </summary>
    Sub roda_query()
        ListBox2.Items.Clear()
        Try
            Dim dt1 As DataTable
            Dim sdatasource As String
            Dim query As String = ""
            Dim global1, global2, global3, global4, global5 As String

            ' The project's own datasource folder is tried first, then the shared datasources
            ' folder.
            sdatasource = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & ".memo"
            If Not IO.File.Exists(sdatasource) Then
                sdatasource = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
            End If

            query = ""
            If IO.File.Exists(sdatasource) Then
                Dim leitor As New System.IO.StreamReader(sdatasource)
                While (leitor.Peek() <> -1)
                    ' Each line is padded with spaces so joined lines do not merge words across
                    ' line breaks.
                    query = query & " " & leitor.ReadLine & " " & vbCrLf
                End While
                leitor.Close()
            End If
            query = Form1.repc(Form1.repq(query), "", Nothing, Nothing)
            grava_log("query-ltempo:", query)
            global1 = decifrar(INI.INIRead(sPath, projeto, nomedatasource & "_" & "nomeconexao", String.Empty, False, False))
            global2 = ""
            global3 = ""
            ' The alternate connection file is sPath without its last four characters plus
            ' "_conexao.ini", e.g. "C:\p\app.ini" becomes "C:\p\app_conexao.ini".
            Dim lCaminho As String = Mid(sPath, 1, Len(sPath) - 4) & "_" & "conexao" & ".ini"

            ' This exact text selects the project connection; any other value is used as the
            ' section name holding the connection string and its type.
            If global1 = "Conexão do Projeto" Then
                global2 = INI.INIRead(sPath, projeto, "stringODBC")
                global3 = acha_conexao()
                If dconexao Then
                    global2 = INI.INIRead(lCaminho, projeto, "stringODBC")
                    global3 = acha_conexao()
                    grava_log("dconexao projeto", global2, global3)
                End If
            Else
                global2 = decifrar(INI.INIRead(sPath, global1, "nome_stringODBC", String.Empty, False, False))
                global3 = decifrar(INI.INIRead(sPath, global1, "tipo_stringODBC", String.Empty, False, False))
                If dconexao Then
                    global2 = decifrar(INI.INIRead(lCaminho, global1, "nome_stringODBC", String.Empty, False, False))
                    global3 = acha_conexao()
                    grava_log("dconexao", global2, global3)
                End If
            End If
            ' "propath" must be replaced before "path", because "path" is inside "propath"; the
            ' other order would leave "pro" plus the partner folder in the string.
            global2 = Replace(global2, "propath", propath)
            global2 = Replace(global2, "path", pparceiro(pastaprojeto))

            ' This override runs after the placeholder replacement, so a string read from spathg
            ' keeps any "propath" or "path" text as it is.
            If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                global2 = decifrar(INI.INIRead(spathg, global1, "nome_stringODBC", String.Empty, False, False))
                global3 = decifrar(INI.INIRead(spathg, global1, "tipo_stringODBC", String.Empty, False, False))
            End If
            global4 = global3
            global5 = acha_tipoc(global4)
            If Not Trim(query) = "" Then
                Dim tQuery = New TextBox
                tQuery.Text = query
                ' Only the column names of the result are used here.
                dt1 = Form1.ExecutaSQLDataTable(tQuery, Trim(global2), global5, False)
                For coll = 0 To dt1.Columns.Count - 1
                    ListBox2.Items.Add(dt1.Columns(coll).ColumnName)
                Next
            End If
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
                dt1 = Form1.ExecutaSQLDataTable(tQuery, Trim(global2), global5, False)
                For coll = 0 To dt1.Columns.Count - 1
                    ListBox2.Items.Add(dt1.Columns(coll).ColumnName)
                Next
            End If
        Catch ex As Exception
            MsgBox("Erro ao ler banco: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The datasource name comes from the current tab's layout.ini. It falls back to "LinhaDoTempo"
    ''' when the name is missing or blank. Whatever the dialog leaves in its textbox is written
    ''' back.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim global6 As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        nomedatasource = INI.INIRead(global6, projeto, "nomedatasource", "LinhaDoTempo")
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhaDoTempo"
        End If
        form_dashb.textbox1.Text = nomedatasource
        form_dashb.ShowDialog()
        nomedatasource = form_dashb.textbox1.Text
        INI.INIWrite(global6, projeto, "nomedatasource", nomedatasource, False)
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The name is locked so the "_recurso" suffix cannot be edited. form_dashb is reused, so
        ' its textbox is enabled again after the dialog closes.
        form_dashb.textbox1.Enabled = False
        Dim global6 As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        nomedatasource = INI.INIRead(global6, projeto, "nomedatasource", "LinhaDoTempo")
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhaDoTempo"
        End If
        form_dashb.textbox1.Text = nomedatasource & "_recurso"
        form_dashb.ShowDialog()
        form_dashb.textbox1.Enabled = True
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' Same as the resource button, with the "_corlabel" suffix; the stored datasource name is
        ' not changed.
        form_dashb.textbox1.Enabled = False
        Dim global6 As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        nomedatasource = INI.INIRead(global6, projeto, "nomedatasource", "LinhaDoTempo")
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhaDoTempo"
        End If
        form_dashb.textbox1.Text = nomedatasource & "_corlabel"
        form_dashb.ShowDialog()
        form_dashb.textbox1.Enabled = True
    End Sub
End Class
