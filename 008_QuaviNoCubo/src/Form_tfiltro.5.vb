' Fills a DevExpress checked combo box with the rows of a filter query and then picks its initial
' selection. Each call works on one filter slot named by a suffix, which selects the INI keys, the
' per-slot flags and the stored texts it writes. Data flows from INI settings to a connection
' string, then through a data reader into a DataTable bound as the list's data source. The default
' checks are applied next, and the caller's preset values from form1 are applied last, so those
' presets override the defaults.
Imports DevExpress.XtraEditors

Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Hides the list, and the optional label with it, when the slot is not enabled; otherwise
    ''' loads the rows and sets the selection. When vinic is "True", tfiltro1v is matched as a
    ''' prefix rather than an exact value. A sup of "-1" skips the single-row lock and the extra
    ''' error dialog.
    ''' </summary>
    Sub monta_list(ByVal listbox3x As DevExpress.XtraEditors.CheckedComboBoxEdit, queryf As String, tfiltro1v As String, sup As String, Optional ByVal vinic As String = "False", Optional ByVal tfiltro As Label = Nothing)
        If vtem("filtro" & sup) = False Then
            listbox3x.Visible = False
            If tfiltro Is Nothing = False Then
                tfiltro.Visible = False
            End If
            Exit Sub
        End If


        Try
            Dim odatasetf1 As System.Data.DataTable
            odatasetf1 = New System.Data.DataTable
            Dim ocommandf1 As Object

            Dim oconnectionf1 As Object
            listbox3x.Properties.ForceUpdateEditValue = DevExpress.Utils.DefaultBoolean.True

            If Trim(INIRead(spath, projeto, "mostrar_todos_filtro" & sup, "", False)) <> "True" Then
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

            ' The slot suffix becomes the control name, so code that gets the control back can
            ' tell which slot it belongs to.
            listbox3x.Name = sup
            listbox3x.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            listbox3x.Properties.Appearance.Options.UseForeColor = True

            Dim cstrf1, tipof As String

            ' A blank query skips loading entirely and only clears the edit value in the Else
            ' branch below.
            If Trim(queryf) <> "" Then
                ' The web connection key for the slot is read first; the plain per-slot key is
                ' used only when the web key is blank.
                cstrf1 = INIRead(spath, projeto, "conex_filtros_web" & sup, "", False)
                If Trim(cstrf1) = "" Then
                    cstrf1 = INIRead(spath, projeto, "conex_filtros" & sup, "", False)
                End If
                tipof = ""
                Dim strf As String = ""
                ' A named connection section gives the ODBC type and string. The text "Conexão do
                ' Projeto" counts as no section, like blank, and falls through to the project-wide
                ' filter connection and finally to the main project connection.
                If Trim(cstrf1) <> "" And Trim(cstrf1) <> "Conexão do Projeto" Then
                    tipof = INIRead(spath, cstrf1, "tipo_stringODBC", "")
                    strf = INIRead(spath, cstrf1, "nome_stringODBC", "")
                Else

                    cstrf1 = INIRead(spath, projeto, "conexao_filtros", "")
                    tipof = ""
                    strf = ""
                    If Trim(cstrf1) <> "" And Trim(cstrf1) <> "Conexão do Projeto" Then
                        tipof = INIRead(spath, cstrf1, "tipo_stringODBC", "")
                        strf = INIRead(spath, cstrf1, "nome_stringODBC", "")
                    Else
                        strf = connstring()
                        tipof = form1.acha_conexao
                    End If
                    form1.grava_log("conexao filtro: ", strf, tipof)
                End If
                ' The placeholder "path" in the connection string is replaced by the project
                ' folder, so file-based sources can use relative locations.
                strf = Replace(strf, "path", pastaprojeto)
                oconnectionf1 = oconexao(strf, tipof, form1.acha_tipoc(tipof), "")
                ' The query is passed through form1's repq and then repc before the command is
                ' built, so whatever they replace is in place before execution.
                queryf = form1.repc(form1.repq(queryf), "")
                ocommandf1 = ocommand(queryf, oconnectionf1, "", "", form1.acha_tipoc(tipof), "")
                ocommandf1.commandtimeout = 5000

                Try


                    oconnectionf1.open()

                    odatasetf1.Columns.Clear()
                    Dim oreaderf1 As Object = odatareader(ocommandf1, form1.acha_tipoc(tipof))
                    ocommandf1.commandtimeout = 5000
                    Dim valc1, valc, vtem, vtem1 As String
                    vtem = ""
                    vtem1 = ""

                    valc = ""

                    Dim i As Integer = 0
                    Dim s As String
                    Dim sv As String
                    ' i is always 0 here, so this block always runs. It builds column "nome" and,
                    ' when the query returns at least two fields, column "id".
                    Select Case i
                        Case 0
                            s = "nome"
                            sv = "id"
                            odatasetf1.Columns.Add(s)
                            If oreaderf1.fieldcount > 1 Then
                                odatasetf1.Columns.Add(sv)
                            End If
                            If Trim(INIRead(spath, projeto, "mostrar_todos_filtro" & sup, "", False)) <> "True" Then
                                listbox3x.Properties.SelectAllItemVisible = True
                            Else
                                listbox3x.Properties.SelectAllItemVisible = False
                            End If
                            ' The first column is displayed. The second column is the value when
                            ' it exists; with a single-field query, the displayed text is also the
                            ' value.
                            listbox3x.Properties.DisplayMember = odatasetf1.Columns(0).ColumnName
                            If oreaderf1.fieldcount > 1 Then
                                listbox3x.Properties.ValueMember = odatasetf1.Columns(1).ColumnName
                            Else
                                listbox3x.Properties.ValueMember = odatasetf1.Columns(0).ColumnName
                            End If

                            listbox3x.Properties.NullText = "Selecione.."
                    End Select

                    listbox3x.Visible = True
                    Dim x As Integer = 0
                    Dim drf, dr1f As DataRow
                    While oreaderf1.Read
                        ' Null first-column values become empty strings, so they still add a row
                        ' instead of failing the conversion.
                        valc1 = IIf(IsDBNull(oreaderf1(0)) = True, "", oreaderf1(0).tostring)
                        s = oreaderf1.getname(0)

                        If oreaderf1.fieldcount = 1 Then
                            vtem1 = valc1
                        Else
                            ' With two or more fields the second field is the value; any fields
                            ' after that are ignored.
                            vtem1 = IIf(IsDBNull(oreaderf1(1)) = True, "", oreaderf1(1).tostring)

                            sv = oreaderf1.getname(1)
                        End If


                        ' With a preset filter and the enable key not "True", only matching rows
                        ' are kept; otherwise every row is added.
                        If Trim(tfiltro1v) <> "" And INIRead(spath, projeto, "habilitar_filtro", "", False) <> "True" Then
                            ' Exact match when vinic is not "True"; prefix match when it is.
                            ' Example: tfiltro1v "SP" with row "SP-Capital" gives
                            ' Mid("SP-Capital",1,2) = "SP", so the row is kept only in prefix
                            ' mode.
                            If (Trim(tfiltro1v) = Trim(oreaderf1(0).tostring) And vinic <> "True") Or (Trim(tfiltro1v) = Mid(Trim(oreaderf1(0).tostring), 1, Len(tfiltro1v)) And vinic = "True") Then
                                'valor default do filtro
                                drf = odatasetf1.NewRow()
                                drf(odatasetf1.Columns(0).ColumnName) = valc1

                                If oreaderf1.fieldcount > 1 Then
                                    drf(odatasetf1.Columns(1).ColumnName) = vtem1
                                End If

                                odatasetf1.Rows.Add(drf)
                                ' valc keeps the first kept value; later rows do not overwrite it.
                                If Trim(valc) = "" Then
                                    valc = valc1
                                End If
                            End If
                        Else
                            dr1f = odatasetf1.NewRow()
                            dr1f(odatasetf1.Columns(0).ColumnName) = valc1
                            If oreaderf1.fieldcount > 1 Then
                                dr1f(odatasetf1.Columns(1).ColumnName) = vtem1

                            End If

                            odatasetf1.Rows.Add(dr1f)
                            If Trim(valc) = "" Then
                                valc = valc1
                            End If
                        End If

                        x = x + 1
                    End While

                    listbox3x.Properties.DataSource = odatasetf1
                    If CType(listbox3x.Properties.DataSource, System.ComponentModel.IListSource).GetList().Count = 1 And sup <> "-1" Then
                        If Trim(INIRead(spath, projeto, "todos_filtron" & sup, "", False)) <> "True" Then
                            listbox3x.Enabled = False

                            If Trim(INIRead(spath, projeto, "invisivelum" & sup, "", False)) = "True" Then
                                listbox3x.Visible = False
                                If tfiltro Is Nothing = False Then
                                    tfiltro.Visible = False
                                End If
                            End If
                        End If
                    Else
                        listbox3x.Enabled = True
                    End If
                    ' The stored text for each slot is taken here, before the default checks and
                    ' form1 presets below are applied.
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
                    MessageBox.Show(Form.ActiveForm, ex.Message)
                    ' For ordinary slots a load error also shows a localized message and opens the
                    ' project dialog if it is not already visible.
                    If sup <> "-1" Then
                        MessageBox.Show(Form.ActiveForm, acha_idioma("Ocorreu um erro ao carregar os filtros adicionais."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If project.Visible = False Then
                            project.ShowDialog()
                        End If
                    End If
                End Try
                ' The connection is closed after the inner Try, so it is closed even when reading
                ' rows raised an error that was caught above.
                oconnectionf1.Close()
            Else
                listbox3x.EditValue = ""
            End If
            If Trim(INIRead(spath, projeto, "todos_filtro" & sup, "", False)) <> "True" And Trim(INIRead(spath, projeto, "todos_filtron" & sup, "", False)) <> "True" And Trim(INIRead(spath, projeto, "mostrar_todos_filtro" & sup, "", False)) <> "True" Then
                listbox3x.CheckAll()
            Else
                If Trim(INIRead(spath, projeto, "todos_filtron" & sup, "", False)) <> "True" Then
                    Dim itens As Object = listbox3x.Properties.GetItems
                    If itens.count > 0 Then
                        listbox3x.SetEditValue(itens(0).Value)
                    End If
                End If
            End If

            ' A non-blank preset in form1 for the matching slot replaces whatever selection the
            ' defaults above made. Only slots "" and "a" to "e" have presets here.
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
            MsgBox("Erro ao carregar filtros: " + ex.Message)
        End Try

    End Sub
End Class
