' Saves a project's filter setup and test-runs a single filter query. salvar reads the project
' name from Label2 into the shared projeto and pasta, then writes connection choices, field names,
' display names, widths and checkbox flags as keys in that project's section of a per-project INI
' file. It ends by calling salvaf, which writes each filter's query text to its own .memo file;
' salvaf builds its path from projeto, so it depends on salvar having set it first. testa_seq and
' aq check that filters are filled in order. The test menu saves everything first, then runs the
' current tab's query through testar against the filter connection or the project connection.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.IO

Partial Public Class form4fn
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Controls for the extra filter tabs. salvar maps each one to an INI key by hand, for example
    ''' ComboBox8 to conex_filtrosb, TextBox12 to tam_filtro_b and CheckBox29 to invisivelumb.
    ''' </summary>
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents CheckBox47 As CheckBox
    Friend WithEvents CheckBox40 As CheckBox
    Friend WithEvents CheckBox29 As CheckBox
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents ComboBox10 As ComboBox
    Friend WithEvents CheckBox48 As CheckBox
    Friend WithEvents CheckBox41 As CheckBox
    Friend WithEvents CheckBox30 As CheckBox
    Friend WithEvents CheckBox11 As CheckBox
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents ComboBox11 As ComboBox
    Friend WithEvents ComboBox12 As ComboBox
    Friend WithEvents CheckBox49 As CheckBox
    Friend WithEvents CheckBox42 As CheckBox
    Friend WithEvents CheckBox31 As CheckBox
    Friend WithEvents CheckBox12 As CheckBox
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents ComboBox13 As ComboBox
    Friend WithEvents ComboBox14 As ComboBox
    Friend WithEvents CheckBox50 As CheckBox
    Friend WithEvents CheckBox43 As CheckBox
    Friend WithEvents CheckBox13 As CheckBox
    Friend WithEvents CheckBox32 As CheckBox
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents TextBox22 As TextBox

    ''' <summary>
    ''' Saves without closing, so the form stays open for more edits or a test run.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Save runs fully before Close, so an exception in salvar leaves the form open.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Me.Close()
    End Sub

    Sub salvar()
        ' projeto is shared state, not a local, and salvaf builds its folder and file names from
        ' it. It must be set here before any salvaf call.
        projeto = Label2.Text
        pasta = projeto
        Dim sPath As String
        ' Example: with projeto "P" this gives pastaprojeto\Configs\config_P.ini. Every key below
        ' goes into section [P] of that file, except the two that use Module1.sPath.
        sPath = pastaprojeto & "\Configs\config_" & projeto & ".ini"

        ' Each filter letter has a pair of keys: a plain connection and a _web connection, each
        ' taken from its own combo box. The combo numbers do not follow the letters, for example c
        ' uses ComboBox10 and ComboBox9.
        INI.INIWrite(sPath, projeto, "conexao_filtros", ComboBox5.Text, False)
        INI.INIWrite(sPath, projeto, "conexao_filtros_web", ComboBox1.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtros", ComboBox3.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtros_web", ComboBox2.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtrosa", ComboBox6.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtros_weba", ComboBox4.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtrosb", ComboBox8.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtros_webb", ComboBox7.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtrosc", ComboBox10.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtros_webc", ComboBox9.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtrosd", ComboBox12.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtros_webd", ComboBox11.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtrose", ComboBox14.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtros_webe", ComboBox13.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtrosh", ComboBox16.Text, False)
        INI.INIWrite(sPath, projeto, "conex_filtros_webh", ComboBox15.Text, False)


        ' The query keys in the INI are always written empty. The real query text is saved to the
        ' .memo files by the salvaf calls at the end.
        INI.INIWrite(sPath, projeto, "query_filtro", "", False)
        INI.INIWrite(sPath, projeto, "campo_filtro", TextBox15.Text, False)
        INI.INIWrite(sPath, projeto, "nome_filtro", TextBox14.Text, False)
        INI.INIWrite(sPath, projeto, "todos_filtro", CheckBox4.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtron", CheckBox45.Checked, False)
        INI.INIWrite(sPath, projeto, "mostrar_todos_filtro", CheckBox38.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_final", CheckBox8.Checked, False)

        ' These two flags go to Module1.sPath, a different path from the local config_ file. They
        ' land under the same project section there.
        INI.INIWrite(Module1.sPath, projeto, "filtrolivre", CheckBox16.Checked, False)
        INI.INIWrite(Module1.sPath, projeto, "sfiltro", CheckBox15.Checked, False)

        INI.INIWrite(sPath, projeto, "mostrar_todos_filtroa", CheckBox39.Checked, False)

        INI.INIWrite(sPath, projeto, "mostrar_todos_filtrob", CheckBox40.Checked, False)

        INI.INIWrite(sPath, projeto, "mostrar_todos_filtroc", CheckBox41.Checked, False)

        INI.INIWrite(sPath, projeto, "mostrar_todos_filtrod", CheckBox42.Checked, False)

        INI.INIWrite(sPath, projeto, "mostrar_todos_filtroe", CheckBox43.Checked, False)

        INI.INIWrite(sPath, projeto, "mostrar_todos_filtroh", CheckBox44.Checked, False)

        ' The audit entry is recorded partway through the save. Anything that fails after this
        ' point still leaves a "salvo" record.
        grava_auditoria(projeto, "filtros adicionais", form1.login, "salvo")


        INI.INIWrite(sPath, projeto, "invisivelum", CheckBox27.Checked, False)
        INI.INIWrite(sPath, projeto, "invisiveluma", CheckBox28.Checked, False)
        INI.INIWrite(sPath, projeto, "invisivelumb", CheckBox29.Checked, False)
        INI.INIWrite(sPath, projeto, "invisivelumc", CheckBox30.Checked, False)
        INI.INIWrite(sPath, projeto, "invisivelumd", CheckBox31.Checked, False)
        INI.INIWrite(sPath, projeto, "invisivelume", CheckBox32.Checked, False)
        INI.INIWrite(sPath, projeto, "invisivelumh", CheckBox33.Checked, False)

        INI.INIWrite(sPath, projeto, "tam_filtro", TextBox10.Text, False)
        INI.INIWrite(sPath, projeto, "tam_filtro_a", TextBox11.Text, False)
        INI.INIWrite(sPath, projeto, "tam_filtro_b", TextBox12.Text, False)
        INI.INIWrite(sPath, projeto, "tam_filtro_c", TextBox16.Text, False)
        INI.INIWrite(sPath, projeto, "tam_filtro7", TextBox24.Text, False)
        INI.INIWrite(sPath, projeto, "tam_filtro8", TextBox29.Text, False)


        INI.INIWrite(sPath, projeto, "query_filtroa", "", False)
        INI.INIWrite(sPath, projeto, "campo_filtroa", TextBox1.Text, False)
        ' Only this display name is trimmed before saving; the other nome_ keys are saved exactly
        ' as typed.
        INI.INIWrite(sPath, projeto, "nome_filtroa", Trim(TextBox2.Text), False)

        INI.INIWrite(sPath, projeto, "todos_filtroa", CheckBox1.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtrona", CheckBox46.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_finala", CheckBox9.Checked, False)

        INI.INIWrite(sPath, projeto, "query_filtrob", "", False)
        INI.INIWrite(sPath, projeto, "campo_filtrob", TextBox4.Text, False)
        INI.INIWrite(sPath, projeto, "nome_filtrob", TextBox5.Text, False)
        INI.INIWrite(sPath, projeto, "todos_filtrob", CheckBox2.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtronb", CheckBox47.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_finalb", CheckBox10.Checked, False)

        INI.INIWrite(sPath, projeto, "query_filtroc", "", False)
        INI.INIWrite(sPath, projeto, "campo_filtroc", TextBox7.Text, False)
        INI.INIWrite(sPath, projeto, "nome_filtroc", TextBox8.Text, False)
        INI.INIWrite(sPath, projeto, "todos_filtroc", CheckBox3.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtronc", CheckBox48.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_finalc", CheckBox11.Checked, False)

        INI.INIWrite(sPath, projeto, "query_filtrod", "", False)
        INI.INIWrite(sPath, projeto, "campo_filtrod", TextBox18.Text, False)
        INI.INIWrite(sPath, projeto, "nome_filtrod", TextBox19.Text, False)
        INI.INIWrite(sPath, projeto, "todos_filtrod", CheckBox6.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtrond", CheckBox49.Checked, False)
        ' Unlike the a to c groups, whose widths are written earlier, filter d's width is saved
        ' inside its own group. Moving it does not change the file contents.
        INI.INIWrite(sPath, projeto, "tam_filtro_d", TextBox17.Text, False)
        INI.INIWrite(sPath, projeto, "todos_finald", CheckBox12.Checked, False)

        INI.INIWrite(sPath, projeto, "query_filtroe", "", False)

        INI.INIWrite(sPath, projeto, "campo_filtroe", TextBox22.Text, False)
        ' The e group also saves the field names for h, f and g. f and g get only a field key
        ' here, with no name, width or flags.
        INI.INIWrite(sPath, projeto, "campo_filtroh", TextBox35.Text, False)
        INI.INIWrite(sPath, projeto, "campo_filtrof", TextBox30.Text, False)
        INI.INIWrite(sPath, projeto, "campo_filtrog", TextBox31.Text, False)
        INI.INIWrite(sPath, projeto, "nome_filtroe", TextBox23.Text, False)
        INI.INIWrite(sPath, projeto, "nome_filtroh", TextBox36.Text, False)

        INI.INIWrite(sPath, projeto, "todos_filtroe", CheckBox7.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtrone", CheckBox50.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtroh", CheckBox37.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtronh", CheckBox51.Checked, False)

        INI.INIWrite(sPath, projeto, "tam_filtro_e", TextBox21.Text, False)
        INI.INIWrite(sPath, projeto, "tam_filtro_h", TextBox34.Text, False)

        INI.INIWrite(sPath, projeto, "todos_finale", CheckBox13.Checked, False)

        INI.INIWrite(sPath, projeto, "nome_filtroi", TextBox39.Text, False)
        INI.INIWrite(sPath, projeto, "campo_filtroi", TextBox38.Text, False)
        INI.INIWrite(sPath, projeto, "tam_filtro_i", TextBox37.Text, False)
        INI.INIWrite(sPath, projeto, "todos_filtroi", CheckBox22.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtroni", CheckBox18.Checked, False)
        INI.INIWrite(sPath, projeto, "invisivelumi", CheckBox21.Checked, False)
        INI.INIWrite(sPath, projeto, "mostrar_todos_filtroi", CheckBox19.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_finali", CheckBox20.Checked, False)

        INI.INIWrite(sPath, projeto, "nome_filtroj", TextBox43.Text, False)
        INI.INIWrite(sPath, projeto, "campo_filtroj", TextBox42.Text, False)
        INI.INIWrite(sPath, projeto, "tam_filtro_j", TextBox41.Text, False)
        INI.INIWrite(sPath, projeto, "todos_filtroj", CheckBox34.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_filtronj", CheckBox23.Checked, False)
        INI.INIWrite(sPath, projeto, "invisivelumj", CheckBox26.Checked, False)
        INI.INIWrite(sPath, projeto, "mostrar_todos_filtroj", CheckBox24.Checked, False)
        INI.INIWrite(sPath, projeto, "todos_finalj", CheckBox25.Checked, False)

        INI.INIWrite(sPath, projeto, "filtrolivre1", TextBox25.Text, False)
        INI.INIWrite(sPath, projeto, "filtrolivre2", TextBox26.Text, False)
        ' The default values for the free filters are reset to empty on every save, whatever they
        ' held before.
        INI.INIWrite(sPath, projeto, "default_livre1", "", False)
        INI.INIWrite(sPath, projeto, "default_livre2", "", False)

        INI.INIWrite(sPath, projeto, "barras7", CheckBox17.Checked, False)

        Dim sa As String
        sa = ""

        ' One memo file per filter key. The suffix passed here becomes part of the file name, so
        ' renaming it makes the saved query unreachable under its old name.
        salvaf("filtroj", TextBox44.Text)
        salvaf("filtroi", TextBox40.Text)
        salvaf("filtroh", TextBox32.Text)
        salvaf("filtroe", TextBox28.Text)
        salvaf("filtrob", TextBox6.Text)
        salvaf("filtroa", TextBox3.Text)
        salvaf("filtro", TextBox13.Text)
        salvaf("filtroc", TextBox9.Text)
        salvaf("filtrod", TextBox20.Text)
        salvaf("filtro7", TextBox27.Text)
        salvaf("filtro8", TextBox33.Text)


        ' The status text is set only when every INI write and memo file write above finished
        ' without throwing.
        status.Text = "Filtros salvos."

    End Sub

    ''' <summary>
    ''' Writes cont to pastaprojeto\TXTs\&lt;projeto&gt;\&lt;projeto&gt;_&lt;str&gt;.memo. For
    ''' example, projeto "P" and str "filtroa" give ...\TXTs\P\P_filtroa.memo.
    ''' </summary>
    Sub salvaf(ByVal str As String, ByVal cont As String)

        Dim path, strFile As String
        path = pastaprojeto & "\TXTs\" & projeto
        strFile = path & "\" & projeto & "_" & str & ".memo"
        ' StreamWriter with only a path replaces any existing file. It throws if the
        ' TXTs\<projeto> folder does not exist.
        Dim tw As New StreamWriter(strFile)
        ' WriteLine adds a line break after the text, so the file always ends with a newline even
        ' when cont is empty.
        tw.WriteLine(cont)
        tw.Close()

    End Sub

    ''' <summary>
    ''' Returns False when any filled filter among positions 1 to 6 has an empty filter before it.
    ''' Positions 7 to 9 are never checked.
    ''' </summary>
    Function testa_seq() As Boolean
        testa_seq = True


        ' Scans from the last position down. For each non-blank query, it checks every earlier
        ' position.
        For i As Integer = 6 To 1 Step -1


            If Trim(aq(i)) <> "" Then

                For i2 As Integer = i - 1 To 1 Step -1

                    ' A message box appears once for each blank earlier position, so the user can
                    ' see several. Example: only position 6 filled gives five messages at i=6.
                    ' Filters 1 and 3 filled with 2 blank gives one message, at i=3.
                    If Trim(aq(i2)) = "" Then
                        MsgBox("Atenção, existem filtros anteriores em branco, utilize os filtros na sequencia!")

                        testa_seq = False
                    End If
                Next
            End If
        Next


    End Function

    ''' <summary>
    ''' Maps a filter position to its query text box. The order differs from the tab order in
    ''' TestarFiltro: 7 is TextBox40, 8 is TextBox44 and 9 is TextBox32.
    ''' </summary>
    Function aq(ByVal x As Integer) As String


        Select Case x
            Case 1
                aq = TextBox13.Text
            Case 2
                aq = TextBox3.Text
            Case 3
                aq = TextBox6.Text
            Case 4
                aq = TextBox9.Text
            Case 5
                aq = TextBox20.Text
            Case 6
                aq = TextBox28.Text
            Case 9
                aq = TextBox32.Text
            Case 7
                aq = TextBox40.Text
            Case 8
                aq = TextBox44.Text
        End Select

        ' Line breaks are removed before trimming. A query made only of blank lines therefore
        ' counts as empty in testa_seq.
        aq = Replace(aq, ControlChars.Lf, "")
        aq = Replace(aq, ControlChars.Cr, "")
        aq = Trim(aq)

    End Function

    Sub testar(ByVal queryf As String)

        ' sPath is not declared in this method; it is the sPath from outside it, not the local
        ' path that salvar builds.
        Dim conexf As String = INI.INIRead(sPath, projeto, "conexao_filtros", "", False, False)

        Dim tipoconex As String = ""
        Dim connstr As String = ""

        ' An empty setting or the literal "Conexão do Projeto" both fall back to the project's own
        ' connection. Any other value names an INI section that holds the ODBC type and connection
        ' string.
        If Trim(conexf) <> "" And Trim(conexf) <> "Conexão do Projeto" Then
            tipoconex = INI.INIRead(sPath, conexf, "tipo_stringODBC", "", False, False)
            connstr = INI.INIRead(sPath, conexf, "nome_stringODBC", "", False, False)
        Else
            connstr = connstring()
            tipoconex = acha_conexao()
        End If

        ' The connection is logged before the "path" token is expanded, so the log shows the
        ' unexpanded string.
        grava_log("conexao filtro: ", connstr, tipoconex)

        ' Replace is case-sensitive by default and replaces every occurrence of "path", including
        ' ones inside longer words.
        connstr = Replace(connstr, "path", pastaprojeto)


        ' The connection and command objects are built outside the Try. Failures there reach the
        ' caller instead of the error message box.
        Dim con1 As Object = oconexao(connstr, tipoconex, acha_tipoc(tipoconex))

        ' The query is passed through form1.repq first and form1.repc second, before it is run.
        queryf = form1.repc(form1.repq(queryf))

        Dim cmd1 As Object = ocommand(queryf, con1, , , acha_tipoc(tipoconex))

        cmd1.CommandTimeout = 5000

        Try
            Dim tb2 As New System.Windows.Forms.TextBox
            tb2.Text = queryf
            ' The adapter is created from the command, and the connection string is trimmed here,
            ' even though the string passed to oconexao was not trimmed.
            Dim ad1 As Object = odataadapter(cmd1, , Trim(connstr), acha_tipoc(tipoconex))

            Dim dbt1 As New DataTable
            ' The filled table is thrown away. Success only means the query ran without an
            ' exception, not that it returned rows.
            ad1.Fill(dbt1)

            MsgBox("Filtro executado com sucesso!")
        Catch ex As Exception
            MsgBox("Erro ao executar query: " & ex.Message)
        End Try

    End Sub

    Private Sub TestarFiltroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestarFiltroToolStripMenuItem.Click

        ' Tab 0 and any index above 9 do nothing and do not save. Each handled tab saves first, so
        ' memo files and INI keys match the query being tested. Tab 9 runs TextBox32 (filtroh),
        ' tabs 7 and 8 run TextBox40 and TextBox44.
        Select Case XtraTabControl1.SelectedTabPageIndex
            Case 1
                salvar()
                testar(TextBox13.Text)
            Case 2
                salvar()
                testar(TextBox3.Text)
            Case 3
                salvar()
                testar(TextBox6.Text)
            Case 4
                salvar()
                testar(TextBox9.Text)
            Case 5
                salvar()
                testar(TextBox20.Text)
            Case 6
                salvar()
                testar(TextBox28.Text)
            Case 7
                salvar()
                testar(TextBox40.Text)
            Case 8
                salvar()
                testar(TextBox44.Text)
            Case 9
                salvar()
                testar(TextBox32.Text)
        End Select
    End Sub

End Class
