Imports System.Data.Common
Imports System.IO
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' queryf is the SQL to run. tfiltro1v is a preset value that restricts or preselects rows. sup
    ''' is the suffix for INI keys and the target variable, and "-1" switches to stored items. vinic
    ''' "True" turns exact matching into prefix matching. tfiltro is a label that is hidden together
    ''' with the control.
    ''' </summary>
    Public Sub monta_list_old(ByVal listbox3x As LookUpEdit, ByVal queryf As String, ByVal tfiltro1v As String, ByVal sup As String, Optional ByVal vinic As String = "False", Optional ByVal tfiltro As Label = Nothing)

        Try

            Dim lDT As DataTable
            lDT = New DataTable
            listbox3x.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            listbox3x.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            listbox3x.Properties.Appearance.Options.UseForeColor = True

            ' A blank query skips the database and just clears EditValue.
            If Trim(queryf) <> "" Then

                Dim v_conexao As String = INI.INIRead(spath, projeto, "conexao_filtros", "", False, False)
                Dim v_tconexao As String = ""
                Dim v_nconexao As String = ""
                ' An empty setting or the literal "Conexão do Projeto" means the project
                ' connection is used. Any other value is read as the name of an INI section that
                ' holds the type and connection string.
                If Trim(v_conexao) <> "" And Trim(v_conexao) <> "Conexão do Projeto" Then
                    v_tconexao = INI.INIRead(spath, v_conexao, "tipo_stringODBC", "", False, False)
                    v_nconexao = INI.INIRead(spath, v_conexao, "nome_stringODBC", "", False, False)
                Else
                    v_nconexao = connstring()
                    v_tconexao = form1.acha_conexao()
                End If
                form1.grava_log("conexao filtro: ", v_nconexao, v_tconexao, "")
                ' Every occurrence of the text "path" in the connection string is replaced with
                ' pastaprojeto.
                v_nconexao = Replace(v_nconexao, "path", pastaprojeto)


                ' The current text is captured before the list is rebuilt, so an earlier selection
                ' can be shown again at the end.
                Dim svitem As String = Trim(listbox3x.Text)
                ' The connection and command are late-bound Objects, so their members are resolved
                ' at run time for whichever provider acha_tipoc selects.
                Dim con2 As Object = oconexao(v_nconexao, v_tconexao, form1.acha_tipoc(v_tconexao), "")

                queryf = form1.repc(queryf, "")
                Dim com2 As Object = ocommand(queryf, con2, "", "", form1.acha_tipoc(v_tconexao), "")

                ' CommandTimeout is measured in seconds.
                com2.CommandTimeout = 5000

                Try

                    con2.Open()

                    lDT.Columns.Clear()


                    Dim odr2 As Object = odatareader(com2, form1.acha_tipoc(v_tconexao))
                    com2.CommandTimeout = 5000


                    Dim pfiltro As Integer = 0
                    Dim vitem As String = ""
                    Dim vvitem As String = ""
                    Dim vvvitem As String = ""
                    Dim consulta_no_cons As Integer = 0
                    Dim valorini As Integer = 0
                    Dim dc As String
                    Dim dc1 As String
                    ' The columns are always named "nome" and "id", whatever the query calls its
                    ' fields. With a single field, display and value both use "nome".
                    If pfiltro = 0 Then
                        dc = "nome"
                        dc1 = "id"
                        lDT.Columns.Add(dc)
                        If odr2.fieldcount > 1 Then lDT.Columns.Add(dc1)
                        listbox3x.Properties.DisplayMember = lDT.Columns(0).ColumnName
                        If odr2.fieldcount > 1 Then
                            listbox3x.Properties.ValueMember = lDT.Columns(1).ColumnName
                        Else
                            listbox3x.Properties.ValueMember = lDT.Columns(0).ColumnName
                        End If
                        listbox3x.Properties.NullText = "Selecione.."
                        listbox3x.Properties.ShowHeader = False
                        If Trim(sup) <> "-1" Then

                            If Trim(tfiltro1v) = "" And (Trim(INI.INIRead(spath, projeto, "todos_filtro" & sup, "", False, False)) = "True" Or Trim(INI.INIRead(spath, projeto, "todos_filtron" & sup, "", False, False)) = "True") And Trim(INI.INIRead(spath, projeto, "todos_final" & sup, "", False, False)) <> "True" Then
                                Dim rD1 As DataRow = lDT.NewRow()
                                rD1(lDT.Columns(0).ColumnName) = acha_idioma("Todos", Nothing, 0) 'Todos"
                                If odr2.fieldcount > 1 Then rD1(lDT.Columns(1).ColumnName) = acha_idioma("Todos", Nothing, 0) 'Todos"
                                lDT.Rows.Add(rD1)
                                vitem = acha_idioma("Todos", Nothing, 0) 'Todos"
                                consulta_no_cons = consulta_no_cons + 1
                            End If
                        Else
                            If Trim(tfiltro1v) = "" Then
                                ' For sup "-1", keys item0 to item(nitem-1) are read from the
                                ' section named after the control. A missing nitem defaults to -1,
                                ' which makes the loop run from 0 to -2, so no items are added.
                                ' valorini = 1 is used later as SelectionStart.
                                For i = 0 To CInt(INI.INIRead(vpath, listbox3x.Name, "nitem", "-1", False, False)) - 1
                                    vvitem = INI.INIRead(vpath, listbox3x.Name, "item" & Trim(CStr(i)), "", False, False)
                                    If vvitem <> "" Then
                                        Dim rD1 As DataRow = lDT.NewRow()
                                        rD1(lDT.Columns(0).ColumnName) = vvitem
                                        If odr2.fieldcount > 1 Then rD1(lDT.Columns(1).ColumnName) = vvitem
                                        lDT.Rows.Add(rD1)
                                        valorini = 1
                                        vitem = vvitem
                                    End If
                                Next
                            End If


                        End If
                    End If
                    listbox3x.Visible = True

                    Do While odr2.Read

                        ' A DBNull becomes an empty string. With one field, the value column
                        ' repeats the display text.
                        vvitem = IIf(IsDBNull(odr2(0)), "", odr2(0).ToString)
                        dc = odr2.getname(0)
                        If odr2.fieldcount = 1 Then
                            vvvitem = vvitem
                        Else
                            vvvitem = IIf(IsDBNull(odr2(1)), "", odr2(1).ToString)
                            dc1 = odr2.getname(1)
                        End If


                        ' When a preset exists and habilitar_filtro is not "True", only matching
                        ' rows are kept. For example, with tfiltro1v "AB" and vinic "True", the
                        ' row "ABC" is kept because Mid("ABC",1,2) = "AB". Without vinic, only
                        ' "AB" itself would be kept.
                        If Trim(tfiltro1v) <> "" And INI.INIRead(spath, projeto, "habilitar_filtro", "", False, False) <> "True" Then
                            If (Trim(tfiltro1v) = Trim(odr2(0).ToString) And vinic <> "True") Or (Trim(tfiltro1v) = Mid(Trim(odr2(0).ToString), 1, Len(tfiltro1v)) And vinic = "True") Then

                                Dim rD1 As DataRow = lDT.NewRow()
                                rD1(lDT.Columns(0).ColumnName) = vvitem
                                If odr2.fieldcount > 1 Then rD1(lDT.Columns(1).ColumnName) = vvvitem
                                lDT.Rows.Add(rD1)
                                If Trim(vitem) = "" Then vitem = vvitem
                            End If
                        Else
                            ' Otherwise every row is added. A case-insensitive match with the
                            ' preset makes that preset the text shown.
                            Dim rD1 As DataRow = lDT.NewRow()
                            rD1(lDT.Columns(0).ColumnName) = vvitem
                            If odr2.fieldcount > 1 Then rD1(lDT.Columns(1).ColumnName) = vvvitem
                            lDT.Rows.Add(rD1)
                            If Trim(LCase(tfiltro1v)) = Trim(LCase(odr2(0).ToString)) And Trim(tfiltro1v) <> "" Then svitem = tfiltro1v

                            If Trim(vitem) = "" Then vitem = vvitem

                        End If
                        consulta_no_cons = consulta_no_cons + 1
                    Loop
                    If Trim(sup) <> "-1" And Trim(tfiltro1v) = "" Then
                        If Trim(tfiltro1v) = "" And (Trim(INI.INIRead(spath, projeto, "todos_filtro" & sup, "", False, False)) = "True" Or Trim(INI.INIRead(spath, projeto, "todos_filtron" & sup, "", False, False)) = "True") And Trim(INI.INIRead(spath, projeto, "todos_final" & sup, "", False, False)) = "True" Then
                            Dim rD1 As DataRow = lDT.NewRow()
                            rD1(lDT.Columns(0).ColumnName) = acha_idioma("Todos", Nothing, 0)
                            If odr2.fieldcount > 1 Then rD1(lDT.Columns(1).ColumnName) = acha_idioma("Todos", Nothing, 0)
                            lDT.Rows.Add(rD1)
                        End If
                    End If
                    listbox3x.Properties.DataSource = lDT


                    ' The saved text is reused unless it is empty or one of the placeholder
                    ' captions a null LookUpEdit displays.
                    If svitem <> "" And svitem <> "[EditValue é Nulo]" And Trim(svitem) <> "[EditValue is null]" And svitem <> "Selecione.." Then
                        form1.grava_log("sindex= ", svitem, "", "")
                        listbox3x.Text = svitem
                    Else
                        ' Without a usable saved text, the default vitem is shown, provided the
                        ' table has rows.
                        If CType(listbox3x.Properties.DataSource, System.ComponentModel.IListSource).GetList().Count > 0 Then

                            listbox3x.SelectionStart = valorini
                            listbox3x.SelectionLength = 1
                            listbox3x.Visible = True
                            listbox3x.Text = Trim(vitem)
                        End If
                    End If

                    If CType(listbox3x.Properties.DataSource, System.ComponentModel.IListSource).GetList().Count = 1 And sup <> "-1" Then
                        listbox3x.Enabled = False
                        If Trim(INI.INIRead(spath, projeto, "invisivelum" & sup, "", False, False)) = "True" Then
                            listbox3x.Visible = False
                            If Not tfiltro Is Nothing Then tfiltro.Visible = False
                        End If
                    Else

                        listbox3x.Enabled = True
                    End If


                    ' PopulateColumns builds the dropdown columns from the DataTable. The second
                    ' ("id") column is hidden, so only names appear.
                    listbox3x.Properties.ForceInitialize()
                    listbox3x.Properties.PopulateColumns()
                    If listbox3x.Properties.Columns.Count > 1 Then
                        listbox3x.Properties.Columns(1).Visible = False

                    End If

                    ' The shown text goes to the variable for this sup. Any other sup, including
                    ' "-1", stores nothing.
                    Select Case Trim(sup)
                        Case ""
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
                    End Select


                Catch ex As Exception
                    ' The raw error message is always shown. For sup other than "-1", a translated
                    ' message also appears, and the project form opens as a dialog if it is not
                    ' visible.
                    MessageBox.Show(ActiveForm, ex.Message)
                    If sup <> "-1" Then
                        MessageBox.Show(ActiveForm, acha_idioma("Ocorreu um erro ao carregar os filtros adicionais.", Nothing, 0) & "", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If project.Visible = False Then project.ShowDialog()
                    End If
                End Try

                ' Closing runs after the inner Try whether or not loading failed there.
                con2.Close()
            Else
                listbox3x.EditValue = ""
            End If
        Catch ex As Exception
            ' Catches failures outside the inner block, such as reading settings or creating the
            ' connection and command.
            MsgBox("Erro ao carregar filtros: " & ex.Message)

        End Try

    End Sub

End Class
