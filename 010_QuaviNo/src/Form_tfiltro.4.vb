' Fills a DevExpress checked combo box filter with rows from a database query, driven by INI keys
' that carry the filter's suffix in sup. monta_list first decides visibility through vtem. It then
' reads the INI to choose single or multi-select, the connection and the default selection. The
' query runs through form1's connection, command and reader helpers into a DataTable that becomes
' the combo's data source. A one-row result can lock or hide the control, the combo text is copied
' into the per-suffix vtfiltro variable, and preset values from form1.ptfiltro fields are applied
' last so they win over the INI default.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-suffix flags set to True by monta_list when the INI marks that suffix as single-select
    ''' ("mostrar_todos_filtro" plus suffix equal to "True"); a suffix of "h" sets listbox3boolf.
    ''' </summary>
    Dim listbox3bool, listbox3boola, listbox3boolb, listbox3boolc, listbox3boold, listbox3boole, listbox3boolf As Boolean

    Sub monta_list(ByVal listbox3x As DevExpress.XtraEditors.CheckedComboBoxEdit, queryf As String, Optional ByVal tfiltro1v As String = "", Optional ByVal sup As String = "", Optional ByVal vinic As String = "False", Optional tfiltro As Label = Nothing)
        ' When the suffix's filter is not enabled, only the combo and its label are hidden; no
        ' query runs and no selection is set.
        If vtem("filtro" & sup) = False Then
            listbox3x.Visible = False
            If tfiltro IsNot Nothing Then
                tfiltro.Visible = False
            End If
        Else
            ' The form and panel are made visible before loading so a hidden host form still shows
            ' the filter.
            Me.Visible = True
            Panel1.Visible = True
            listbox3x.Visible = True
            If tfiltro IsNot Nothing Then
                tfiltro.Visible = True
            End If
            form1.grava_log("inicio filtro", sup, queryf, "")
            Dim coddt As New DataTable
            Try
                listbox3x.Properties.ForceUpdateEditValue = DevExpress.Utils.DefaultBoolean.True
                If Trim(INIRead(form1.sPath, projeto, "mostrar_todos_filtro" & sup, "", False, False)) <> "True" Then
                    listbox3x.Properties.AllowMultiSelect = True
                    listbox3x.Properties.SelectAllItemCaption = "Todos"
                Else
                    listbox3x.Properties.AllowMultiSelect = False
                    Select Case sup
                        Case Is = ""
                            listbox3bool = True
                        Case Is = "a"
                            listbox3boola = True
                        Case Is = "b"
                            listbox3boolb = True
                        Case Is = "c"
                            listbox3boolc = True
                        Case Is = "d"
                            listbox3boold = True
                        Case Is = "e"
                            listbox3boole = True
                        Case Is = "h"
                            listbox3boolf = True
                    End Select
                End If
                ' The control is renamed to the suffix, so the default filter gets an empty Name.
                listbox3x.Name = sup
                listbox3x.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                listbox3x.Properties.Appearance.Options.UseForeColor = True
                ' An empty query skips all data access and just clears the edit value.
                If Trim(queryf) <> "" Then
                    Dim connstring As String
                    Dim tpconex As String
                    ' The connection is resolved in three steps: a suffix-specific section named
                    ' by "conex_filtros"+sup, then the project-wide "conexao_filtros" section,
                    ' then form1's own connection. The value "Conexão do Projeto" counts the same
                    ' as empty and falls through to the next step.
                    Dim strconexao = INIRead(form1.sPath, projeto, "conex_filtros" & sup, "", False, False)
                    tpconex = ""
                    connstring = ""
                    If Trim(strconexao) <> "" And Trim(strconexao) <> "Conexão do Projeto" Then
                        tpconex = INIRead(form1.sPath, strconexao, "tipo_stringODBC", "", False, False)
                        connstring = INIRead(form1.sPath, strconexao, "nome_stringODBC", "", False, False)
                    Else
                        strconexao = INIRead(form1.sPath, projeto, "conexao_filtros", "", False, False)
                        tpconex = ""
                        connstring = ""
                        If Trim(strconexao) <> "" And Trim(strconexao) <> "Conexão do Projeto" Then
                            tpconex = INIRead(form1.sPath, strconexao, "tipo_stringODBC", "", False, False)
                            connstring = INIRead(form1.sPath, strconexao, "nome_stringODBC", "", False, False)
                        Else
                            connstring = form1.connstring
                            tpconex = form1.acha_conexao
                        End If
                        form1.grava_log("conexao filtro: ", connstring, tpconex, "")
                    End If
                    ' Every occurrence of "path" in the connection string is replaced with the
                    ' project folder, letting the INI store paths relative to the project.
                    connstring = Replace(connstring, "path", form1.pastaprojeto)
                    Dim vrac = Trim(listbox3x.Text)
                    Dim conecfiltro = form1.oconexao(connstring, tpconex, form1.acha_tipoc(tpconex), "")
                    ' The query passes through form1.repq and then form1.repc before the command
                    ' is built.
                    queryf = form1.repc(form1.repq(queryf), "", Nothing, Nothing)
                    Dim comcoddt = form1.ocommand(queryf, conecfiltro, "", "", form1.acha_tipoc(tpconex), "")
                    comcoddt.CommandTimeout = 5000
                    Try
                        conecfiltro.Open()
                        coddt.Columns.Clear()
                        Dim codreader As Object = form1.odatareader(comcoddt, form1.acha_tipoc(tpconex))
                        comcoddt.CommandTimeout = 5000
                        Dim vconta As Integer = 0
                        Dim describe As String = ""
                        Dim vtem2 As String = ""
                        Dim vtemdesc As String = ""
                        Dim vexecut As Integer = 0
                        Dim itc As Integer = 0
                        Dim cod As String
                        Dim fieldname As String
                        ' vexecut is always 0 here, so this setup block runs once per call. It
                        ' builds column "nome", plus "id" only when the reader returns more than
                        ' one field.
                        If vexecut = 0 Then
                            cod = "nome"
                            fieldname = "id"
                            coddt.Columns.Add(cod)
                            If codreader.fieldcount > 1 Then
                                coddt.Columns.Add(fieldname)
                            End If
                            If Trim(INIRead(form1.sPath, projeto, "mostrar_todos_filtro" & sup, "", False, False)) <> "True" Then
                                listbox3x.Properties.SelectAllItemVisible = True
                            Else
                                listbox3x.Properties.SelectAllItemVisible = False
                            End If
                            ' With two or more fields, column 0 is displayed and column 1 is the
                            ' value; with one field, the same column serves as both.
                            listbox3x.Properties.DisplayMember = coddt.Columns.Item(0).ColumnName
                            If codreader.fieldcount > 1 Then
                                listbox3x.Properties.ValueMember = coddt.Columns.Item(1).ColumnName
                            Else
                                listbox3x.Properties.ValueMember = coddt.Columns.Item(0).ColumnName
                            End If
                            listbox3x.Properties.NullText = "Selecione.."
                            vexecut = 1
                        End If
                        Me.Visible = True
                        Panel1.Visible = True
                        listbox3x.Visible = True
                        form1.grava_log("passou filtro", Trim(sup), "", "")
                        ' Each row takes field 0 as the shown value and field 1, or field 0 again
                        ' when there is only one field, as the stored value. DBNull becomes an
                        ' empty string.
                        Do While codreader.Read
                            vtem2 = IIf(IsDBNull(codreader(0)), "", codreader(0).ToString)
                            cod = codreader.getname(0)
                            If codreader.fieldcount = 1 Then
                                vtemdesc = vtem2
                            Else
                                vtemdesc = IIf(IsDBNull(codreader(1)), "", codreader(1).ToString)
                                fieldname = codreader.getname(1)
                            End If
                            ' A non-empty tfiltro1v narrows the list unless "habilitar_filtro" is
                            ' "True"; in that case every row is loaded and tfiltro1v is only
                            ' compared.
                            If Trim(tfiltro1v) <> "" And INIRead(form1.sPath, projeto, "habilitar_filtro", "", False, False) <> "True" Then
                                ' With vinic "True" the match is a prefix test. For tfiltro1v "AB"
                                ' and a row "ABC", Mid("ABC",1,2) gives "AB" and the row is kept.
                                ' Otherwise "ABC" must equal "AB" exactly and is dropped.
                                If (Trim(tfiltro1v) = Trim(codreader(0).ToString) And vinic <> "True") Or (Trim(tfiltro1v) = Mid(Trim(codreader(0).ToString), 1, Len(tfiltro1v)) And vinic = "True") Then
                                    Dim newrw = coddt.NewRow()
                                    newrw(coddt.Columns(0).ColumnName) = vtem2
                                    If codreader.fieldcount > 1 Then
                                        newrw(coddt.Columns(1).ColumnName) = vtemdesc
                                    End If
                                    coddt.Rows.Add(newrw)
                                    If Trim(describe) = "" Then
                                        describe = vtem2
                                    End If
                                End If
                            Else
                                Dim newrw = coddt.NewRow()
                                newrw(coddt.Columns(0).ColumnName) = vtem2
                                If codreader.fieldcount > 1 Then
                                    newrw(coddt.Columns(1).ColumnName) = vtemdesc
                                End If
                                coddt.Rows.Add(newrw)
                                If Trim(LCase(tfiltro1v)) = Trim(LCase(codreader(0).ToString)) And Trim(tfiltro1v) <> "" Then
                                    vrac = tfiltro1v
                                End If
                                If Trim(describe) = "" Then
                                    describe = vtem2
                                End If
                            End If
                            itc += 1
                        Loop
                        ' GetList on the bound DataTable below counts its rows, meaning the rows
                        ' that survived the filtering above.
                        listbox3x.Properties.DataSource = coddt
                        If CType(listbox3x.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count = 1 And sup <> "-1" Then
                            If Trim(INIRead(form1.sPath, projeto, "todos_filtron" & sup, "", False, False)) <> "True" Then
                                listbox3x.Enabled = False
                                ' "invisivelum"+sup set to "True" goes further and hides the
                                ' single-row combo and its label.
                                If Trim(INIRead(form1.sPath, projeto, "invisivelum" & sup, "", False, False)) = "True" Then
                                    listbox3x.Visible = False
                                    If tfiltro IsNot Nothing Then
                                        tfiltro.Visible = False
                                    End If
                                End If
                            End If
                        Else
                            listbox3x.Enabled = True
                        End If
                        ' The text is captured here, before the default and preset selections
                        ' below are applied. Suffixes "f", "i" and "j" are stored, and "h" is not.
                        Select Case Trim(sup)
                            Case Is = ""
                                vtfiltro = listbox3x.Text
                            Case Is = "a"
                                vtfiltroa = listbox3x.Text
                            Case Is = "b"
                                vtfiltrob = listbox3x.Text
                            Case Is = "c"
                                vtfiltroc = listbox3x.Text
                            Case Is = "d"
                                vtfiltrod = listbox3x.Text
                            Case Is = "e"
                                vtfiltroe = listbox3x.Text
                            Case Is = "f"
                                vtfiltrof = listbox3x.Text
                            Case Is = "i"
                                vtfiltroi = listbox3x.Text
                            Case Is = "j"
                                vtfiltroj = listbox3x.Text
                        End Select
                    Catch ex As Exception
                        ' The raw exception text is always shown. For any suffix except "-1` a
                        ' second message follows, worded for developers when modo is "desenv" and
                        ' for end users otherwise.
                        MessageBox.Show(Form.ActiveForm, ex.Message)
                        If sup <> "-1" Then
                            If modo = "desenv" Then
                                MessageBox.Show(Form.ActiveForm, acha_idioma("Ocorreu um erro de conexão ao carregar os filtros adicionais.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show(Form.ActiveForm, acha_idioma("Problema com a conexão de dados, por favor contate o administrador do sistema.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        End If
                    End Try
                    ' Close runs after the inner Try, whether the load succeeded or failed.
                    conecfiltro.Close()
                Else
                    listbox3x.EditValue = ""
                End If
                If (Trim(INIRead(form1.sPath, projeto, "todos_filtro" & sup, "", False, False)) <> "True" And Trim(INIRead(form1.sPath, projeto, "todos_filtron" & sup, "", False, False)) <> "True") And Trim(INIRead(form1.sPath, projeto, "mostrar_todos_filtro" & sup, "", False, False)) <> "True" Then
                    listbox3x.CheckAll()
                ElseIf Trim(INIRead(form1.sPath, projeto, "todos_filtron" & sup, "", False, False)) <> "True" Then
                    Dim totcol As Object = listbox3x.Properties.GetItems
                    ' An empty item list, from no rows or an empty query, leaves the edit value
                    ' untouched.
                    If totcol.count > 0 Then
                        listbox3x.SetEditValue(totcol(0).Value)
                    End If
                End If
                ' Preset values from form1 replace the default selection for the matching suffix.
                ' Only suffixes "" through "e" have a preset.
                If Trim(form1.ptfiltro) <> "" And Trim(sup) = "" Then
                    listbox3x.SetEditValue(form1.ptfiltro)
                End If

                If Trim(form1.ptfiltroa) <> "" And Trim(sup) = "a" Then
                    listbox3x.SetEditValue(form1.ptfiltroa)
                End If

                If Trim(form1.ptfiltrob) <> "" And Trim(sup) = "b" Then
                    listbox3x.SetEditValue(form1.ptfiltrob)
                End If

                If Trim(form1.ptfiltroc) <> "" And Trim(sup) = "c" Then
                    listbox3x.SetEditValue(form1.ptfiltroc)
                End If

                If Trim(form1.ptfiltrod) <> "" And Trim(sup) = "d" Then
                    listbox3x.SetEditValue(form1.ptfiltrod)
                End If

                If Trim(form1.ptfiltroe) <> "" And Trim(sup) = "e" Then
                    listbox3x.SetEditValue(form1.ptfiltroe)
                End If
            Catch ex As Exception
                ' Errors outside the query block, such as a failing INI read or a bad preset
                ' value, are shown but not rethrown, so the "fim filtro" log still runs.
                MsgBox("Erro ao carregar filtros: " & ex.Message)
            End Try
            form1.grava_log("fim filtro", sup, queryf, "")
        End If
    End Sub


End Class
