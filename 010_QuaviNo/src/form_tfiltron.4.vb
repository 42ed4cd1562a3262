' Loads the options of a checked combo-box filter from a database query and chooses its first
' selection, steered by INI settings whose keys end in the suffix sup. The single method finds the
' connection name in the project section and resolves its string and type. It runs the rewritten
' query through the Module1 helpers and copies the first one or two result columns into a
' DataTable bound to the control. Along the way it sets shared per-suffix flags and text
' variables, then applies any preset value held on form1.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.Data.Filtering


Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sup selects which filter slot is built, and every INI key and shared variable below is
    ''' suffixed with it. tfiltro1v limits the rows to one value, or to a prefix when vinic is
    ''' "True". tfiltro is the optional caption label that is hidden and shown together with the
    ''' control.
    ''' </summary>
    Sub monta_list(ByVal listbox3x As DevExpress.XtraEditors.CheckedComboBoxEdit, ByVal queryf As String, tfiltro1v As String, sup As String, Optional vinic As String = "False", Optional tfiltro As Label = Nothing)
        ' When the slot is not configured, the control and its label are only hidden; no query
        ' runs and nothing is logged.
        If vtem("filtro" & sup) = False Then
            listbox3x.Visible = False
            If tfiltro IsNot Nothing Then
                tfiltro.Visible = False
            End If
        Else
            ' The form and panel are made visible here as well as after the query, so the control
            ' can be seen even if the query fails.
            Me.Visible = True
            Panel1.Visible = True
            listbox3x.Visible = True
            If tfiltro IsNot Nothing Then
                tfiltro.Visible = True
            End If
            grava_log("inicio filtro", sup, queryf, "")
            Dim dt As DataTable

            Dim ocommand As Object
            Dim oconexao As Object
            Dim stringOn As String
            Dim stringODBC As String
            Dim orddr As Object
            Dim tipoOn As String
            Dim tipoODBC As String
            Dim campo0 As String
            Dim row2 As DataRow
            Dim nomecampoconexao As String
            Dim campo1 As String
            Dim nomecampo As String
            Dim seg1 As String
            Dim contouap As Integer
            Dim auxconta As Integer
            Dim ss As Integer
            Dim nomet As String
            Dim valort As String
            Dim rowp As DataRow
            Try
                dt = New DataTable

                listbox3x.Properties.ForceUpdateEditValue = False

                If Trim(INI.INIRead(sPath, projeto, "mostrar_todos_filtro" & sup, "", False, False)) <> "True" Then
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


                ' The control's Name is overwritten with the suffix, so it can be identified by
                ' slot later.
                listbox3x.Name = sup


                listbox3x.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                listbox3x.Properties.Appearance.Options.UseForeColor = True

                If Trim(queryf) <> "" Then
                    ' The slot-specific key "conex_filtros" is tried first and "conexao_filtros"
                    ' is the fallback. The value found names another INI section that holds the
                    ' connection type and string.
                    stringOn = INI.INIRead(sPath, projeto, "conex_filtros" & sup, "", False, False)
                    If Trim(stringOn) = "" Then
                        stringOn = INI.INIRead(sPath, projeto, "conexao_filtros" & sup, "", False, False)
                    End If
                    tipoODBC = ""
                    stringODBC = ""
                    If (Trim(stringOn) <> "" And Trim(stringOn) <> "Conexão do Projeto") Then
                        tipoODBC = INI.INIRead(sPath, stringOn, "tipo_stringODBC", "", False, False)
                        stringODBC = INI.INIRead(sPath, stringOn, "nome_stringODBC", "", False, False)
                    Else
                        ' Both an empty name and "Conexão do Projeto" fall back to the general key
                        ' without a suffix. If that is also empty or the project marker, the
                        ' project's own connection string is used.
                        stringOn = INI.INIRead(sPath, projeto, "conexao_filtros", "", False, False)

                        tipoODBC = ""
                        stringODBC = ""
                        If (Trim(stringOn) <> "" And Trim(stringOn) <> "Conexão do Projeto") Then
                            tipoODBC = INI.INIRead(sPath, stringOn, "tipo_stringODBC", "", False, False)
                            stringODBC = INI.INIRead(sPath, stringOn, "nome_stringODBC", "", False, False)
                        Else
                            stringODBC = connstring()
                            tipoODBC = acha_conexao(stringOn)
                        End If
                        grava_log("conexao filtro: ", stringODBC, tipoODBC, "")
                    End If
                    ' The literal "path" inside the connection string is replaced with the project
                    ' folder, so file-based sources can be stored with a relative marker.
                    stringODBC = Replace(stringODBC, "path", pastaprojeto)

                    tipoOn = Trim(listbox3x.Text)

                    oconexao = Module1.oconexao(stringODBC, tipoODBC, acha_tipoc(tipoODBC), "")
                    ' The query is passed through form1.repq and then form1.repc before it is
                    ' logged and run, so the log shows the final SQL.
                    queryf = form1.repc(form1.repq(queryf), "", Nothing, Nothing)


                    grava_log("filtro: " & sup, " query ", queryf, "")
                    ocommand = Module1.ocommand(queryf, oconexao, "", "", acha_tipoc(tipoODBC), "")

                    ocommand.CommandTimeout = 5000

                    Try
                        oconexao.Open()
                        dt.Columns.Clear()

                        ' The connection has to be open before the reader is created. Building the
                        ' reader also executes the query.
                        orddr = odatareader(ocommand, acha_tipoc(tipoODBC))
                        ocommand.CommandTimeout = 5000

                        ss = 0
                        seg1 = ""
                        campo0 = ""
                        campo1 = ""
                        contouap = 0
                        auxconta = 0

                        ' contouap was just set to 0, so this setup block runs once per call,
                        ' before any row is read.
                        If contouap = 0 Then

                            nomet = "nome"
                            valort = "id"

                            dt.Columns.Add(nomet)
                            ' A second column "id" exists only when the query returns at least two
                            ' fields. With a single field, that column serves as both display and
                            ' value.
                            If orddr.fieldcount > 1 Then
                                dt.Columns.Add(valort)
                            End If

                            If Trim(INI.INIRead(sPath, projeto, "mostrar_todos_filtro" & sup, "", False, False)) <> "True" Then
                                listbox3x.Properties.SelectAllItemVisible = True
                            Else
                                listbox3x.Properties.SelectAllItemVisible = False
                            End If

                            listbox3x.Properties.DisplayMember = dt.Columns(0).ColumnName 'Label
                            If orddr.fieldcount > 1 Then
                                listbox3x.Properties.ValueMember = dt.Columns(1).ColumnName 'nome campo valor
                            Else
                                listbox3x.Properties.ValueMember = dt.Columns(0).ColumnName 'nome campo valor
                            End If
                            listbox3x.Properties.NullText = "Selecione.."
                            contouap = 1
                        End If
                        Me.Visible = True
                        Panel1.Visible = True
                        listbox3x.Visible = True
                        grava_log("passou filtro", Trim(sup), "", "")

                        Do While orddr.Read

                            ' DBNull values become empty strings. For a one-field query the value
                            ' equals the label; for example, a row "SP" yields nome "SP" only.
                            campo0 = IIf(IsDBNull(orddr(0)) = True, "", orddr(0).ToString)
                            nomecampoconexao = orddr.getname(0)
                            If orddr.fieldcount = 1 Then
                                campo1 = campo0
                            Else
                                campo1 = IIf(IsDBNull(orddr(1)) = True, "", orddr(1).ToString)
                                nomecampo = orddr.getname(1)
                            End If
                            ' The value restriction applies only when a value is given and
                            ' "habilitar_filtro" is not "True". Otherwise every row is kept.
                            If (Trim(tfiltro1v) <> "") And INI.INIRead(sPath, projeto, "habilitar_filtro", "", False, False) <> "True" Then
                                ' With vinic "True", a prefix match is used: tfiltro1v "SP" keeps
                                ' "SP-Capital" because Mid takes its first 2 characters. Otherwise
                                ' the trimmed first column must equal tfiltro1v exactly, comparing
                                ' case as well.
                                If (Trim(tfiltro1v) = Trim(orddr(0).ToString) And vinic <> "True") Or (Trim(tfiltro1v) = Trim(Mid(Trim(orddr(0).ToString), 1, Len(tfiltro1v))) And vinic = "True") Then
                                    row2 = dt.NewRow()
                                    row2.Item(dt.Columns(0).ColumnName) = campo0
                                    If orddr.fieldcount > 1 Then
                                        row2.Item(dt.Columns(1).ColumnName) = campo1
                                    End If
                                    dt.Rows.Add(row2)
                                    ' seg1 keeps the label of the first row added.
                                    If Trim(seg1) = "" Then
                                        seg1 = campo0
                                    End If
                                End If
                            Else
                                rowp = dt.NewRow()
                                rowp.Item(dt.Columns(0).ColumnName) = campo0
                                If orddr.fieldcount > 1 Then
                                    rowp.Item(dt.Columns(1).ColumnName) = campo1
                                End If
                                dt.Rows.Add(rowp)

                                ' In the unrestricted branch a case-insensitive match is only
                                ' recorded in tipoOn; no row is filtered out.
                                If (Trim(LCase(tfiltro1v)) = Trim(LCase(orddr(0).ToString)) And Trim(tfiltro1v) <> "") Then
                                    tipoOn = tfiltro1v
                                End If
                                If Trim(seg1) = "" Then
                                    seg1 = campo0
                                End If
                            End If
                            auxconta = auxconta + 1
                        Loop

                        listbox3x.Properties.DataSource = dt
                        If CType(listbox3x.Properties.DataSource, System.ComponentModel.IListSource).GetList().Count = 1 And sup <> "-1" Then
                            If Trim(INI.INIRead(sPath, projeto, "todos_filtron" & sup, "", False, False)) <> "True" Then
                                listbox3x.Enabled = False
                                If Trim(INI.INIRead(sPath, projeto, "invisivelum" & sup, "", False, False)) = "True" Then
                                    listbox3x.Visible = False
                                    If tfiltro IsNot Nothing Then
                                        tfiltro.Visible = False
                                    End If
                                End If
                            End If
                        Else
                            listbox3x.Enabled = True
                        End If

                        ' The control's text is copied into the shared variable for the slot
                        ' before the first selection is applied below. Suffixes without a case
                        ' here are not stored.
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
                            Case "i"
                                vtfiltroi = listbox3x.Text
                            Case "j"
                                vtfiltroj = listbox3x.Text
                        End Select

                    Catch ex As Exception
                        ' The raw exception text is always shown. The extra localized message is
                        ' skipped for slot "-1" and differs by mode.
                        MessageBox.Show(Me.ActiveForm, ex.Message)


                        If sup <> "-1" Then
                            If modo = "desenv" Then
                                MessageBox.Show(Me.ActiveForm, acha_idioma("Ocorreu um erro de conexão ao carregar os filtros adicionais.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Else
                                MessageBox.Show(Me.ActiveForm, acha_idioma("Problema com a conexão de dados, por favor contate o administrador do sistema.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            End If
                        End If
                    End Try


                    ' The connection is closed after the inner Try, so this runs whether or not
                    ' the query failed.
                    oconexao.Close()

                Else
                    ' With no query the list keeps no data, and the edit value is cleared.
                    listbox3x.EditValue = ""


                End If

                If Trim(INI.INIRead(sPath, projeto, "todos_filtro" & sup, "", False, False)) <> "True" And Trim(INI.INIRead(sPath, projeto, "todos_filtron" & sup, "", False, False)) <> "True" And Trim(INI.INIRead(sPath, projeto, "mostrar_todos_filtro" & sup, "", False, False)) <> "True" Then
                    listbox3x.CheckAll()
                Else
                    If Trim(INI.INIRead(sPath, projeto, "todos_filtron" & sup, "", False, False)) <> "True" Then
                        Dim itens As Object = listbox3x.Properties.GetItems
                        If itens.count > 0 Then
                            listbox3x.SetEditValue(itens(0).Value)
                        End If
                    End If
                End If

                ' A non-blank preset held on form1 for this suffix overrides the default chosen
                ' above. Only the slots "" and "a" through "e" have presets.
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
                ' Failures outside the query, for example in the INI reads or the selection setup,
                ' end here. The final log line below is still written.
                MsgBox("Erro ao carregar filtros: " & ex.Message, MsgBoxStyle.OkOnly)
            End Try


            ' Because queryf was reassigned earlier, this logs the rewritten query once the query
            ' step was reached.
            grava_log("fim filtro", sup, queryf, "")
        End If
    End Sub

End Class
