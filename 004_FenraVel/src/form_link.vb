' Lets the user link each fixed scheduling field name in ListBox1 to a column name from ListBox2,
' storing each link in the pconfig INI under section projeto with the key tipo plus the field
' name. On load the form fills the field list, resolves nomedatasource and calls roda_query.
' roda_query reads the main and "_recurso" .memo query files, resolves one connection, runs both
' queries and lists their result column names. Picking a field reselects its saved column; Button1
' saves the pairing and Button2 removes it. The SimpleButton handlers open form_dashb to edit the
' query named after the current datasource.
Imports DevExpress.XtraEditors
Public Class form_link
    ''' <summary>
    ''' Prefix of every INI link key, so field "nome" is stored as "sch_nome"; only the value "sch_"
    ''' also shows Panel1 and the scheduling label on load.
    ''' </summary>
    Public tipo As String = "sch_"
    ''' <summary>
    ''' Base name of the query files. If it is empty when the form opens, it is loaded from
    ''' layout.ini, as the datasource buttons do.
    ''' </summary>
    Public nomedatasource As String = ""


    Private Sub form_link_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Text = acha_idioma("Vincular campos de banco de dados", Nothing, 0)
        Me.Icon = nform.Icon

        If tipo = "sch_" Then
            Label1.Text = acha_idioma("Vincular campos para Agendamento", Nothing, 0)
            Panel1.Visible = True
        End If


        Button1.Text = acha_idioma(Button1.Text, Nothing, 0)
        Button2.Text = acha_idioma(Button2.Text, Nothing, 0)


        ' Both lists are cleared before refilling so that a reloaded form does not show duplicate
        ' entries.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        ' These texts become the key suffixes read and written by the selection and button
        ' handlers, so renaming one orphans any link already saved under the old key.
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

        ' The name falls back in stages: the layout.ini value, then "LinhaDoTempo" as the read
        ' default, then "LinhaDoTempo" again if the stored value is blank.
        If Trim(nomedatasource) = "" Then
            Dim nomearquivolp As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
            nomedatasource = INI.INIRead(nomearquivolp, projeto, "nomedatasource", "LinhaDoTempo", False, False)
            If Trim(nomedatasource) = "" Then
                nomedatasource = "LinhaDoTempo"
            End If
        End If

        ' This must run after nomedatasource is settled, because roda_query builds both .memo
        ' paths and the connection key from it.
        roda_query()


    End Sub
    ''' <summary>
    ''' Shows help text for the chosen field, then highlights the column already linked to it, if
    ''' any.
    ''' </summary>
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

        ' Clears the old highlight first, so the previous field's column does not stay selected
        ' when the new field has no link.
        ListBox2.SelectedItems.Clear()

        Dim vinculo As String
        ' For "datainicial" this reads key "sch_datainicial"; a column is matched only on exact
        ' text equality with the stored value.
        vinculo = INI.INIRead(pconfig, projeto, tipo & ListBox1.SelectedItem)
        If Trim(vinculo) <> "" Then
            For f = 0 To ListBox2.Items.Count - 1
                If ListBox2.Items(f).ToString = vinculo Then
                    ListBox2.SetSelected(f, True)
                End If
            Next
        End If


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Saves ListBox2.SelectedItem, the first selected column, under the current field's key,
        ' replacing any earlier link for that field.
        INI.INIWrite(pconfig, projeto, tipo & ListBox1.SelectedItem, ListBox2.SelectedItem, False)
        MsgBox(acha_idioma("Campo: ", Nothing, 0) & ListBox1.SelectedItem & acha_idioma(" associado ao campo: ", Nothing, 0) & ListBox2.SelectedItem)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Deleting the key leaves the field unlinked, so its next selection highlights no column.
        INI.INIDelete(pconfig, projeto, tipo & ListBox1.SelectedItem)
        MsgBox(acha_idioma("Campo: ", Nothing, 0) & ListBox1.SelectedItem & acha_idioma(" desvinculado!", Nothing, 0))
    End Sub


    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reruns the queries so that ListBox2 reflects edits made to the .memo files since the form
    ''' opened.
    ''' </summary>
    Private Sub RodarQuerysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RodarQuerysToolStripMenuItem.Click
        roda_query()

    End Sub
    ''' <summary>
    ''' Fills ListBox2 with column names only; the returned rows are never shown.
    ''' </summary>
    Public Sub roda_query()

        Dim sql1 As String
        ListBox2.Items.Clear()
        Try


            ' The project-specific folder is tried first. With projeto "P1" this is
            ' pastaprojeto\Datasources\P1\LinhaDoTempo.memo; if that is missing,
            ' pastaprojeto\datasources\LinhaDoTempo.memo is used.
            Dim pasta_arquivo As String = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & ".memo"
            If Not System.IO.File.Exists(pasta_arquivo) Then
                pasta_arquivo = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
            End If

            sql1 = ""
            If System.IO.File.Exists(pasta_arquivo) Then
                Dim objReader As New System.IO.StreamReader(pasta_arquivo)
                ' Each line is padded with spaces and a newline, so tokens at the end of one line
                ' and the start of the next never run together.
                Do While objReader.Peek() <> -1
                    sql1 = sql1 & " " & objReader.ReadLine() & " " & vbNewLine
                Loop
                objReader.Close()
            End If


            ' The query text passes through nform.repq and then nform.repc before it is logged and
            ' run.
            sql1 = nform.repc(nform.repq(sql1), "", Nothing, Nothing)

            grava_log("query-ltempo:", sql1, "", "")

            Dim nomeconexao As String
            Dim stringconexao As String
            Dim tipoconexao As String

            ' The connection name for a datasource is stored under the key nomedatasource plus
            ' "_nomeconexao" and is passed through decifrar when read.
            nomeconexao = decifrar(INI.INIRead(sPath, projeto, nomedatasource & "_nomeconexao", String.Empty, False, False))
            stringconexao = ""
            tipoconexao = ""

            ' Drops the last four characters of sPath and appends "_conexao.ini", so
            ' "C:\cfg\app.ini" becomes "C:\cfg\app_conexao.ini".
            Dim spath_int As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
            ' "Conexão do Projeto" takes stringODBC from the project section; any other name reads
            ' its own section. When dconexao is set, both branches take the string from spath_int
            ' and the type from acha_conexao.
            If nomeconexao = "Conexão do Projeto" Then
                stringconexao = INI.INIRead(sPath, projeto, "stringODBC")
                tipoconexao = acha_conexao("")
                If dconexao Then
                    stringconexao = INI.INIRead(spath_int, projeto, "stringODBC")
                    tipoconexao = acha_conexao("")
                    grava_log("dconexao projeto", "", tipoconexao, "")
                End If
            Else
                stringconexao = decifrar(INI.INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                tipoconexao = decifrar(INI.INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                If dconexao Then
                    stringconexao = decifrar(INI.INIRead(spath_int, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                    tipoconexao = acha_conexao("")
                    grava_log("dconexao", "", tipoconexao, "")
                End If
            End If

            ' "propath" must be replaced before "path"; otherwise the "path" inside "propath"
            ' would be replaced first, leaving a stray "pro".
            stringconexao = Replace(stringconexao, "propath", propath)
            stringconexao = Replace(stringconexao, "path", pparceiro(pastaprojeto, ""))

            ' When conexgeral is "True" in spathg, the string and type come from spathg instead,
            ' and the placeholder replacements above are not applied to them.
            If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                stringconexao = decifrar(INI.INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                tipoconexao = decifrar(INI.INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
            End If

            Dim tipoc As String
            tipoc = acha_tipoc(tipoconexao)

            ' If the query text is blank, nothing is run and this query adds no columns.
            If Trim(sql1) <> "" Then
                Dim txtsql As New TextBox
                txtsql.Text = sql1
                Dim dt1 As DataTable
                ' The SQL is wrapped in a TextBox because ExecutaSQLDataTable is called with a
                ' TextBox here, not a string.
                dt1 = nform.ExecutaSQLDataTable(txtsql, Trim(stringconexao), tipoc, False, "", "")
                For cont = 0 To dt1.Columns.Count - 1
                    ListBox2.Items.Add(dt1.Columns(cont).ColumnName)
                Next


            End If


            ' The resource query reuses the same connection and type, and its columns are appended
            ' after those of the main query.
            pasta_arquivo = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & "_recurso.memo"
            If Not System.IO.File.Exists(pasta_arquivo) Then
                pasta_arquivo = pastaprojeto & "\datasources\" & nomedatasource & "_recurso.memo"
            End If
            sql1 = ""
            If System.IO.File.Exists(pasta_arquivo) Then
                Dim objReader As New System.IO.StreamReader(pasta_arquivo)
                Do While objReader.Peek() <> -1
                    sql1 = sql1 & " " & objReader.ReadLine() & " " & vbNewLine
                Loop
                objReader.Close()
            End If


            sql1 = nform.repc(nform.repq(sql1), "", Nothing, Nothing)

            grava_log("query-ltempo:", sql1, "", "")
            If Trim(sql1) <> "" Then
                Dim txtsql As New TextBox
                txtsql.Text = sql1
                Dim dt1 As DataTable
                dt1 = nform.ExecutaSQLDataTable(txtsql, Trim(stringconexao), tipoc, False, "", "")
                For cont = 0 To dt1.Columns.Count - 1
                    ListBox2.Items.Add(dt1.Columns(cont).ColumnName)
                Next


            End If
        Catch ex As Exception
            ' Any failure in either pass ends up here; columns already added by the first query
            ' stay in the list.
            MsgBox("Erro ao ler banco: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reloads the name from layout.ini, so any value passed in by the caller is discarded. After
    ''' form_dashb closes, the edited name is saved back but roda_query is not rerun.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim nomearquivolp As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        nomedatasource = INI.INIRead(nomearquivolp, projeto, "nomedatasource", "LinhaDoTempo", False, False)
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhaDoTempo"
        End If
        form_dashb.textbox1.Text = nomedatasource
        form_dashb.ShowDialog()
        nomedatasource = form_dashb.textbox1.Text
        INI.INIWrite(nomearquivolp, projeto, "nomedatasource", nomedatasource, False)
    End Sub

    ''' <summary>
    ''' The name box is disabled so that the dialog keeps the fixed "_recurso" name, and it is
    ''' enabled again afterwards. As a side effect, nomedatasource is reset from layout.ini.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        form_dashb.textbox1.Enabled = False
        Dim nomearquivolp As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        nomedatasource = INI.INIRead(nomearquivolp, projeto, "nomedatasource", "LinhaDoTempo", False, False)
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhaDoTempo"
        End If
        form_dashb.textbox1.Text = nomedatasource & "_recurso"
        form_dashb.ShowDialog()
        form_dashb.textbox1.Enabled = True
    End Sub

    ''' <summary>
    ''' Same flow as the resource button, but it opens the "_corlabel" query; like that button, it
    ''' writes nothing back.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        form_dashb.textbox1.Enabled = False
        Dim nomearquivolp As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        nomedatasource = INI.INIRead(nomearquivolp, projeto, "nomedatasource", "LinhaDoTempo", False, False)
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhaDoTempo"
        End If
        form_dashb.textbox1.Text = nomedatasource & "_corlabel"
        form_dashb.ShowDialog()
        form_dashb.textbox1.Enabled = True
    End Sub
End Class
