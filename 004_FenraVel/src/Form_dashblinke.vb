''' <summary>
''' Lets the user join the datasource named in Label2 with other datasources, storing the setup in
''' the INI file at sPath, under section projeto, with keys prefixed by Label2's text. On load the
''' combo is filled from every "nomedatasource" line of that file, and ListBox5 is restored from
''' _linkdashb or _vindashb. Picking a datasource in the combo runs its saved query, lists the
''' result's columns in ListBox1 and ListBox2, and reselects the columns saved under _linklink and
''' _linkcampos. Two menu sets share ListBox5. One saves or deletes the join keys and the other
''' saves or deletes _vindashb, so the same list can be stored under either key.
''' </summary>
Public Class Form_dashblinke

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only visibility changes here. The field lists keep their items and selections while hidden,
    ''' and saving looks at the box's state, not at whether the lists are shown.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked = True Then
            Me.Label7.Visible = True
            Me.Label1.Visible = True
            Me.ListBox1.Visible = True
            Me.ListBox2.Visible = True
        Else
            Me.Label7.Visible = False
            Me.Label1.Visible = False
            Me.ListBox1.Visible = False
            Me.ListBox2.Visible = False
        End If

    End Sub

    Private Sub AdicionarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdicionarToolStripMenuItem.Click
        ' Duplicates are not checked, so adding the same datasource twice lists it twice and saves
        ' it twice in the comma-separated value.
        If Me.ComboBox3.SelectedItem IsNot Nothing Then Me.ListBox5.Items.Add(Me.ComboBox3.SelectedItem)
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        ' Deletes every join key for this datasource, including the field selections and the
        ' equality flag, but leaves _vindashb untouched.
        Me.ListBox5.Items.Clear()
        INIDelete(sPath, projeto, Me.Label2.Text & "_linkdashb")
        INIDelete(sPath, projeto, Me.Label2.Text & "_link")
        INIDelete(sPath, projeto, Me.Label2.Text & "_linklink")
        INIDelete(sPath, projeto, Me.Label2.Text & "_linkcampos")
        INIDelete(sPath, projeto, Me.Label2.Text & "_iguais")
        MsgBox("União entre datasources removida!")
    End Sub

    Private Sub SalvarToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem2.Click
        Dim conteudoa As String
        conteudoa = ""
        ' A comma is placed before an item only once the text built so far is non-blank. Example:
        ' items A and B give "A,B". An empty list writes an empty string.
        For I = 0 To Me.ListBox5.Items.Count - 1 Step 1
            If Trim(conteudoa) <> "" Then conteudoa = conteudoa & ","
            conteudoa = conteudoa & Me.ListBox5.Items(I)
        Next
        INIWrite(sPath, projeto, Me.Label2.Text & "_linkdashb", conteudoa, False)

        ' The field keys are written only while the box is checked. Saving with it unchecked
        ' leaves any earlier _link, _linklink, _linkcampos and _iguais values as they were.
        If Me.CheckBox1.Checked = True Then
            Dim campos As String
            campos = ""
            For I = 0 To Me.ListBox2.SelectedItems.Count - 1 Step 1
                If Trim(campos) <> "" Then campos = campos & ","
                ' ListBox2 selections go to _linkcampos and ListBox1 selections to _linklink. The
                ' combo handler reads each back into the same list.
                campos = campos & Me.ListBox2.SelectedItems(I)
            Next
            Dim camposlink As String
            camposlink = ""
            For I = 0 To Me.ListBox1.SelectedItems.Count - 1 Step 1
                If Trim(camposlink) <> "" Then camposlink = camposlink & ","
                camposlink = camposlink & Me.ListBox1.SelectedItems(I)
            Next
            INIWrite(sPath, projeto, Me.Label2.Text & "_link", Me.ComboBox3.Text, False)
            INIWrite(sPath, projeto, Me.Label2.Text & "_linklink", camposlink, False)
            INIWrite(sPath, projeto, Me.Label2.Text & "_linkcampos", campos, False)
            ' The Boolean is stored as text. Load reads it back with "False" as the default and
            ' assigns it to Checked.
            INIWrite(sPath, projeto, Me.Label2.Text & "_iguais", Me.CheckBox1.Checked, False)
        End If
        MsgBox("Datasources unidos entre: " & Me.Label2.Text & " e " & conteudoa)
    End Sub

    Private Sub Form_dashblinke_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'colocando ícone do módulo
        Me.Icon = nform.Icon
        'traduzindo nome do formulário
        Me.Text = "Unir Datasources"
        Me.ComboBox3.Items.Clear()
        ' The file is scanned as plain text in the system default encoding, so a line in any
        ' section with "nomedatasource" anywhere in it feeds the combo. Example: "x_nomedatasource
        ' = Vendas" adds "Vendas". A matching line without "=" is skipped.
        Dim reader As System.IO.StreamReader = New System.IO.StreamReader(sPath, System.Text.Encoding.Default)
        Do While (reader.Peek() <> -1)
            Dim conteudo = reader.ReadLine()
            If InStr(conteudo, "nomedatasource") > 0 Then
                Dim pos_valor = InStr(conteudo, "=")
                If pos_valor < 1 Then
                Else
                    Dim resultado_c = Trim(Mid(conteudo, pos_valor + 1))
                    Me.ComboBox3.Items.Add(resultado_c)
                End If
            End If
        Loop
        reader.Close()

        ' Both the partner datasource and the equality flag are restored before the list. Setting
        ' Checked here also runs the visibility handler.
        Me.ComboBox3.Text = INIRead(sPath, projeto, Label2.Text & "_link")
        Me.CheckBox1.Checked = INIRead(sPath, projeto, Label2.Text & "_iguais", "False", False, False)


        '        LE O NOME DOS dashs CONECTADOS
        ' ListBox5 is filled from the _vindashb key only when _linkdashb is blank. When
        ' _linkdashb holds a value, the list is filled from _linkdashb.
        Dim vlinkdashb As String = INIRead(sPath, projeto, Me.Label2.Text & "_linkdashb")
        ' Items are trimmed and blank entries are dropped. Example: "A, ,B" lists A and B. An
        ' empty value splits into one empty element, so nothing is added.
        Dim conect = Split(If(Trim(vlinkdashb) = "", INIRead(sPath, projeto, Me.Label2.Text & "_vindashb"), vlinkdashb), ",")
        Me.ListBox5.Items.Clear()
        For I = 0 To UBound(conect)
            If Trim(conect(I)) <> "" Then Me.ListBox5.Items.Add(Trim(conect(I)))
        Next
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        If Trim(Me.ComboBox3.Text) <> "" Then
            Try
                Dim datasource = Me.ComboBox3.Text
                'monta o caminho do arquivo de conexão do projeto
                Dim projetotemp = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                Dim conexao As String = ""
                Dim strconexao As String = ""
                Dim nomeconexa As String = decifrar(INIRead(sPath, projeto, datasource & "_nomeconexao", String.Empty, False, False))

                ' Connection values are taken from the project connection or from the named
                ' connection's section in sPath. When dconexao is True they are replaced from the
                ' _conexao file. When the "conexgeral" key in spathg is "True", that file's
                ' section for the connection overrides both.
                If nomeconexa = "Conexão do Projeto" Then
                    strconexao = INIRead(sPath, projeto, "stringODBC")
                    conexao = acha_conexao("")
                    If dconexao = True Then
                        strconexao = INIRead(projetotemp, projeto, "stringODBC")
                        conexao = acha_conexao("")
                    End If
                Else
                    strconexao = decifrar(INIRead(sPath, nomeconexa, "nome_stringODBC", String.Empty, False, False))
                    conexao = decifrar(INIRead(sPath, nomeconexa, "tipo_stringODBC", String.Empty, False, False))
                    If dconexao = True Then
                        strconexao = decifrar(INIRead(projetotemp, nomeconexa, "nome_stringODBC", String.Empty, False, False))
                        conexao = acha_conexao("")
                    End If
                End If
                'se for configurada a conexão geral
                If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                    strconexao = decifrar(INIRead(spathg, nomeconexa, "nome_stringODBC", String.Empty, False, False))
                    conexao = decifrar(INIRead(spathg, nomeconexa, "tipo_stringODBC", String.Empty, False, False))
                End If

                grava_log("datasource change", nomeconexa, "", "")
                grava_log("conexao change", strconexao, conexao, "")

                Dim base = acha_tipoc(conexao)
                ' Every occurrence of "path" in the connection string is replaced with the result
                ' of pparceiro for the project folder.
                strconexao = Replace(strconexao, "path", pparceiro(pastaprojeto, ""))

                'pega os campos e os coloca dentro de textbox
                Dim arq = pastaprojeto & "\datasources\" & projeto & "\" & datasource & ".memo"
                Dim sqlq = ""
                If System.IO.File.Exists(arq) Then
                    Dim reader2 As System.IO.StreamReader = New System.IO.StreamReader(arq)
                    Do While (reader2.Peek() <> -1)
                        sqlq = sqlq & " " & reader2.ReadLine()
                    Loop
                    reader2.Close()
                End If
                sqlq = decifrar(Trim(Replace(Replace(sqlq, vbLf, ""), vbCr, "")))

                sqlq = nform.repc(nform.repq(sqlq), "", Nothing, Nothing)
                grava_log("unir: ", strconexao, conexao & "  query: " & sqlq, "")
                ' ExecutaSQLDataTable takes its query from a TextBox, so a throwaway TextBox
                ' carries the text.
                Dim TextBox_limite_aux = New System.Windows.Forms.TextBox
                TextBox_limite_aux.Text = sqlq

                Dim tdata = nform.ExecutaSQLDataTable(TextBox_limite_aux, strconexao, base, False, "", "")
                'LISTA OS CAMPOS
                Me.ListBox1.Items.Clear()
                Me.ListBox2.Items.Clear()
                ' Both lists get the same column names, so either side of the link can be picked
                ' from the result.
                For klm = 0 To tdata.Columns.Count - 1
                    Me.ListBox1.Items.Add(tdata.Columns(klm).ColumnName)
                    Me.ListBox2.Items.Add(tdata.Columns(klm).ColumnName)
                Next
            Catch ex As Exception
                MsgBox(acha_idioma("Erro ao executar query: ", Nothing, 0) & ex.Message)
                Me.ListBox1.Items.Clear()
                Me.ListBox2.Items.Clear()
            End Try
            ' This runs whether or not the query succeeded. Each item is trimmed, but the saved
            ' name is not. The comparison is exact and case-sensitive, and Exit For stops at the
            ' first match for each item.
            Dim campos2
            Dim camposlink
            campos2 = INIRead(sPath, projeto, Me.Label2.Text & "_linklink")
            camposlink = INIRead(sPath, projeto, Me.Label2.Text & "_linkcampos")
            If Trim(camposlink) <> "" Then
                Dim vec8 = Split(camposlink, ",")
                For J = 0 To Me.ListBox2.Items.Count - 1
                    For K = 0 To UBound(vec8)
                        If Trim(Me.ListBox2.Items(J)) = vec8(K) Then
                            Me.ListBox2.SetSelected(J, True)
                            Exit For
                        End If
                    Next
                Next
            End If
            If Trim(campos2) <> "" Then
                Dim vec8 = Split(campos2, ",")
                For J = 0 To Me.ListBox1.Items.Count - 1
                    For K = 0 To UBound(vec8)
                        If Trim(Me.ListBox1.Items(J)) = vec8(K) Then
                            Me.ListBox1.SetSelected(J, True)
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
    End Sub

    Private Sub AjudaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AjudaToolStripMenuItem.Click
        ' The help text goes through acha_idioma before it is shown.
        MessageBox.Show(ActiveForm, acha_idioma("Para UNIR dois datasources: " & vbCr & "1- selecioneo o 2o datasource que deseja unir;" & vbCr & "2- Clique no menu UNIR-adicionar;" & vbCr & "3- Clique em Salvar." & vbCr & "Obs. Se desejar UNIR dois datasources por algum campo em COMUM, marque o checkbox UNIR somente CONTEÚDO IGUAL e selecione o campo de LIGAÇÃO.", Nothing, 0))
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' This adds items the same way as AdicionarToolStripMenuItem, but it belongs to the menu
        ' set that works on _vindashb.
        If Me.ComboBox3.SelectedItem IsNot Nothing Then Me.ListBox5.Items.Add(Me.ComboBox3.SelectedItem)
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Me.ListBox5.Items.Clear()
        ' Only _vindashb is removed. The join keys stay, and Load will keep using _linkdashb while
        ' it holds a value.
        INIDelete(sPath, projeto, Me.Label2.Text & "_vindashb")
        MsgBox("Vinculo removido!")
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        Dim conteudoa As String
        conteudoa = ""
        For I = 0 To Me.ListBox5.Items.Count - 1 Step 1
            If Trim(conteudoa) <> "" Then conteudoa = conteudoa & ","
            conteudoa = conteudoa & Me.ListBox5.Items(I)
        Next
        ' Uses the same comma format as the join save, stored under _vindashb. Load reads it only
        ' when _linkdashb is blank.
        INIWrite(sPath, projeto, Me.Label2.Text & "_vindashb", conteudoa, False)
        MsgBox("Vinculo salvo!")
    End Sub
End Class
