Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub monta_list(ByVal listbox3x As DevExpress.XtraEditors.CheckedComboBoxEdit, ByVal queryf As String, ByVal tfiltro1v As String, ByVal sup As String, Optional vinic As String = "False", Optional ByVal tfiltro As Label = Nothing)

        ' A disabled filter hides the box and its label and returns before any query runs.
        If vtem("filtro" & sup) = False Then
            listbox3x.Visible = False
            If (tfiltro IsNot Nothing) Then
                tfiltro.Visible = False
            End If
            Exit Sub
        End If

        ' Once the filter is enabled, the form and Panel1 are made visible along with the box, so
        ' the box shows even if either was hidden before.
        Me.Visible = True
        Panel1.Visible = True
        listbox3x.Visible = True
        If (tfiltro IsNot Nothing) Then
            tfiltro.Visible = True
        End If

        Try
            Dim dt As New DataTable

            listbox3x.Properties.ForceUpdateEditValue = DevExpress.Utils.DefaultBoolean.True
            If Trim(INIRead(sPath, projeto, "mostrar_todos_filtro" & sup, "")) <> "True" Then
                listbox3x.Properties.AllowMultiSelect = True
                listbox3x.Properties.SelectAllItemCaption = "Todos"
            Else
                listbox3x.Properties.AllowMultiSelect = False
                Select Case sup
                    Case ""
                        listbox3bool = True
                    Case "a"
                        listbox3boola = True
                    Case "b"
                        listbox3boolb = True
                    Case "c"
                        listbox3boolc = True
                    Case "d"
                        listbox3boold = True
                    Case "e"
                        listbox3boole = True
                    Case "h"
                        listbox3boolf = True
                End Select
            End If
            ' The control's Name is overwritten with the suffix, so a box loaded with sup "b" ends
            ' up named "b".
            listbox3x.Name = sup
            ' Hiding the text editor means values can only come from the list, never from typing.
            CType(listbox3x.Properties, DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit).TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            listbox3x.Properties.Appearance.Options.UseForeColor = True
            ' A query that holds only whitespace counts as empty and takes the Else branch below.
            If Trim(queryf) <> "" Then
                Dim cx, sc As String
                ' Connection lookup order is conex_filtros plus suffix, then conexao_filtros plus
                ' suffix. A non-empty per-login entry (xlogin & "_conexao") then overrides both.
                cx = INIRead(sPath, projeto, "conex_filtros" & sup, "")
                If Trim(cx) = "" Then
                    cx = INIRead(sPath, projeto, "conexao_filtros" & sup, "")
                End If
                Dim conn As Object
                If nform.xlogin <> "" Then
                    Dim clogfil As String = INIRead(sPath, projeto, nform.xlogin & "_conexao")
                    If Trim(clogfil) <> "" Then
                        cx = clogfil
                    End If
                End If
                Dim tconnt, connst As String
                tconnt = ""
                connst = ""
                'se conexao do projeto
                If Trim(cx) <> "" And Trim(cx) <> "Conexão do Projeto" Then
                    tconnt = INIRead(sPath, cx, "tipo_stringODBC", "")
                    connst = INIRead(sPath, cx, "nome_stringODBC", "")
                Else
                    cx = INIRead(sPath, projeto, "conexao_filtros", "")
                    tconnt = ""
                    connst = ""
                    'se conexao do projeto
                    If Trim(cx) <> "" And Trim(cx) <> "Conexão do Projeto" Then
                        tconnt = INIRead(sPath, cx, "tipo_stringODBC", "")
                        connst = INIRead(sPath, cx, "nome_stringODBC", "")
                    Else
                        connst = connstring()
                        tconnt = acha_conexao(cx)
                    End If
                End If
                ' The literal token "path" is replaced by the project folder. For example,
                ' "Dbq=path\dados.mdb" points into that folder.
                connst = Replace(connst, "path", pastaprojeto)
                Dim sf As String
                sf = Trim(listbox3x.Text)
                ' The connection, the command and the reader below all receive acha_tipoc(tconnt),
                ' so all three are built for the same kind taken from one tconnt.
                conn = oconexao(connst, tconnt, acha_tipoc(tconnt))
                queryf = nform.repc(nform.repq(queryf))
                Dim command = ocommand(queryf, conn, , , acha_tipoc(tconnt))
                command.CommandTimeout = 5000
                Dim dr As Object
                Try
                    ' A failure from here on, including Open itself, goes to the inner Catch. The
                    ' outer Catch therefore sees only errors from the setup above and from the
                    ' selection code after this block.
                    conn.Open()
                    ' Clearing the columns leaves the table with exactly the columns added in the
                    ' branch below.
                    dt.Columns.Clear()

                    dr = odatareader(command, acha_tipoc(tconnt))
                    command.CommandTimeout = 5000
                    Dim nome As String = ""
                    Dim chave As String = ""
                    Dim cch As String = ""
                    Dim ck, cn As String
                    Dim i As Integer = 0
                    ' i is still 0 here, so the Case 0 branch always runs, exactly once and before
                    ' any row is read. It names the table columns "nome" and "id" rather than
                    ' taking the query's field names.
                    Select Case i
                        Case 0
                            ck = "nome"
                            cn = "id"
                            ' The second column exists only when the query returns two or more
                            ' fields. With one field, the value member is the display column, so
                            ' the key is the displayed text.
                            dt.Columns.Add(ck)
                            If dr.fieldcount > 1 Then
                                dt.Columns.Add(cn)
                            End If
                            If Trim(INIRead(sPath, projeto, "mostrar_todos_filtro" & sup, "")) <> "True" Then
                                listbox3x.Properties.SelectAllItemVisible = True
                            Else
                                listbox3x.Properties.SelectAllItemVisible = False
                            End If
                            ' The display member is always the "nome" column. The value member is
                            ' "id" when the query has two or more fields.
                            listbox3x.Properties.DisplayMember = dt.Columns(0).ColumnName
                            If dr.fieldcount > 1 Then
                                listbox3x.Properties.ValueMember = dt.Columns(1).ColumnName
                            Else
                                listbox3x.Properties.ValueMember = dt.Columns(0).ColumnName
                            End If
                            ' "Selecione.." is the text shown while nothing is selected.
                            CType(listbox3x.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).NullText = "Selecione.."

                    End Select
                    Me.Visible = True
                    Panel1.Visible = True
                    listbox3x.Visible = True

                    ' In each row, field 0 is the display text and field 1, when present, is the
                    ' key. Any fields past the second are ignored. ck and cn are overwritten with
                    ' the reader's field names, but the table columns keep the names "nome" and
                    ' "id".
                    Do While dr.Read
                        ' DBNull becomes an empty string, so the row is still added.
                        nome = IIf(IsDBNull(dr(0)) = True, "", dr(0).ToString)
                        ck = dr.getname(0)
                        If dr.fieldcount = 1 Then
                            cch = nome
                        Else
                            cch = IIf(IsDBNull(dr(1)) = True, "", dr(1).ToString)
                            cn = dr.getname(1)
                        End If
                        Dim row As DataRow
                        If Trim(tfiltro1v) <> "" And INIRead(sPath, projeto, "habilitar_filtro", "") <> "True" Then
                            ' With a preset value and habilitar_filtro not "True", only matching
                            ' rows are kept: an exact trimmed match, or a prefix match when vinic
                            ' is "True". For example, with "SP" and vinic "True", "SP-Capital" is
                            ' kept and "RJ" is dropped.
                            If ((Trim(tfiltro1v) = Trim(dr(0).ToString)) And vinic <> "True") Or ((Trim(tfiltro1v) = Mid(Trim(dr(0).ToString), 1, Len(tfiltro1v))) And vinic = "True") Then
                                row = dt.NewRow
                                row(dt.Columns(0).ColumnName) = nome
                                If dr.fieldcount > 1 Then
                                    row(dt.Columns(1).ColumnName) = cch
                                End If
                                dt.Rows.Add(row)
                                If Trim(chave) = "" Then chave = nome
                            End If
                        Else
                            ' With no preset value, or with habilitar_filtro "True", every row is
                            ' added unfiltered.
                            row = dt.NewRow
                            row(dt.Columns(0).ColumnName) = nome
                            If dr.fieldcount > 1 Then
                                row(dt.Columns(1).ColumnName) = cch
                            End If
                            dt.Rows.Add(row)
                            Dim ctexto As Boolean = (Trim(LCase(tfiltro1v)) = Trim(LCase(dr(0).ToString))) And Trim(tfiltro1v) <> ""
                            If Trim(chave) = "" Then chave = nome
                        End If
                        i = i + 1
                    Loop

                    ' DataTable implements IListSource, so the cast on the next line succeeds, and
                    ' its list count equals the number of rows added above.
                    listbox3x.Properties.DataSource = dt
                    If CType(listbox3x.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count = 1 And sup <> "-1" Then
                        If Trim(INIRead(sPath, projeto, "todos_filtron" & sup, "")) <> "True" Then
                            listbox3x.Enabled = False
                            If Trim(INIRead(sPath, projeto, "invisivelum" & sup, "")) = "True" Then
                                listbox3x.Visible = False
                                If (tfiltro IsNot Nothing) Then
                                    tfiltro.Visible = False
                                End If
                            End If
                        End If
                    Else
                        listbox3x.Enabled = True
                    End If
                    ' The displayed text is stored in the global for this suffix, so later code
                    ' sees what was selected here.
                    Select Case Trim(sup)
                        Case ""
                            ' The text is read here, before the CheckAll or SetEditValue steps
                            ' further down. So the global holds the box state at this point, not
                            ' the final selection. When the query is empty, none of these globals
                            ' is updated.
                            vtfiltro = listbox3x.Text
                        Case "a"
                            vtfiltroa = listbox3x.Text
                        Case "b"
                            vtfiltrob = listbox3x.Text
                        Case "c"
                            vtfiltroc = listbox3x.Text
                        Case "d"
                            vtfiltrod = listbox3x.Text
                        Case "e"
                            vtfiltroe = listbox3x.Text
                        Case "f"
                            vtfiltrof = listbox3x.Text
                        Case "i"
                            vtfiltroi = listbox3x.Text
                        Case "j"
                            vtfiltroj = listbox3x.Text
                    End Select
                Catch ex As Exception
                    ' The raw error is always shown. The friendly message follows only when sup is
                    ' not "-1", and modo "desenv" selects the developer wording.
                    MessageBox.Show(Form.ActiveForm, ex.Message)
                    If sup <> "-1" Then
                        If modo = "desenv" Then
                            MessageBox.Show(Form.ActiveForm, acha_idioma("Ocorreu um erro de conexão ao carregar os filtros adicionais."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            MessageBox.Show(Form.ActiveForm, acha_idioma("Problema com a conexão de dados, por favor contate o administrador do sistema."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                End Try
                ' This runs after the inner Catch as well, because that Catch does not rethrow.
                conn.Close()
            Else
                ' An empty query clears the value and opens no connection.
                listbox3x.EditValue = ""
            End If

            'checando a opção de todos
            If Trim(INIRead(sPath, projeto, "todos_filtro" & sup, "")) <> "True" And
                Trim(INIRead(sPath, projeto, "todos_filtron" & sup, "")) <> "True" And
                Trim(INIRead(sPath, projeto, "mostrar_todos_filtro" & sup, "")) <> "True" Then
                listbox3x.CheckAll()
            Else
                If Trim(INIRead(sPath, projeto, "todos_filtron" & sup, "")) <> "True" Then
                    Dim coletar As Object
                    coletar = listbox3x.Properties.GetItems
                    If coletar.count > 0 Then
                        listbox3x.SetEditValue(coletar(0).Value)
                    End If
                End If
            End If

            'colocar o valor da aba atual
            If (Trim(nform.ptfiltro) <> "") And Trim(sup) = "" Then
                ' A non-blank stored value on nform for this suffix overrides the selection made
                ' above, because it is applied last. This covers ptfiltro for "" and ptfiltroa to
                ' ptfiltroe for "a" to "e". Any other suffix keeps the earlier selection.
                listbox3x.SetEditValue(nform.ptfiltro)
            End If
            If (Trim(nform.ptfiltroa) <> "") And Trim(sup) = "a" Then
                listbox3x.SetEditValue(nform.ptfiltroa)
            End If
            If (Trim(nform.ptfiltrob) <> "") And Trim(sup) = "b" Then
                listbox3x.SetEditValue(nform.ptfiltrob)
            End If
            If (Trim(nform.ptfiltroc) <> "") And Trim(sup) = "c" Then
                listbox3x.SetEditValue(nform.ptfiltroc)
            End If
            If (Trim(nform.ptfiltrod) <> "") And Trim(sup) = "d" Then
                listbox3x.SetEditValue(nform.ptfiltrod)
            End If
            If (Trim(nform.ptfiltroe) <> "") And Trim(sup) = "e" Then
                listbox3x.SetEditValue(nform.ptfiltroe)
            End If
        Catch ex As Exception
            ' The outer handler shows a single MsgBox with the prefix "Erro ao carregar filtros:
            ' ". The inner handler instead uses MessageBox and can show up to two messages.
            MsgBox("Erro ao carregar filtros: " & ex.Message)
        End Try
    End Sub
End Class
