' Settings form for a project's extra filters, split into tab pages. salvar copies every filter
' control into the project's INI file (some keys go to the file at sPath) and writes each filter's
' query text to its own .memo file through salvaf. aq reads a slot's query by number, and
' testa_seq uses it to check that slots are filled in order. testar runs one query against the
' chosen connection. The Testar menu item calls salvar before testar, because testar reads the
' connection choice back from the INI file rather than from the combo box.
Partial Public Class form4fn
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
    salvar()
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves before closing, so a failed write (for example a missing TXTs folder in salvaf) throws
    ''' before the form closes.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the form state as one section, named after the project, in
    ''' &lt;pastaprojeto&gt;\Configs\config_&lt;projeto&gt;.ini, then writes the query texts through
    ''' salvaf and sets the status label.
    ''' </summary>
    Public Sub salvar()
        ' projeto and pasta are shared variables. projeto must be set here first, because iniPath
        ' and every salvaf call below build their paths from it. For example, Label2 "Vendas"
        ' gives ...\Configs\config_Vendas.ini with section [Vendas].
        projeto = Label2.Text
        pasta = projeto
        Dim iniPath As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        INIWrite(iniPath, projeto, "recarregar_filtro", CheckBox14.Checked, False)
        INIWrite(iniPath, projeto, "conexao_filtros", ComboBox5.Text, False)
        INIWrite(iniPath, projeto, "conexao_filtros_web", ComboBox1.Text, False)
        INIWrite(iniPath, projeto, "conex_filtros", ComboBox3.Text, False)
        INIWrite(iniPath, projeto, "conex_filtros_web", ComboBox2.Text, False)
        INIWrite(iniPath, projeto, "conex_filtrosa", ComboBox6.Text, False)
        INIWrite(iniPath, projeto, "conex_filtros_weba", ComboBox4.Text, False)
        INIWrite(iniPath, projeto, "conex_filtrosb", ComboBox8.Text, False)
        INIWrite(iniPath, projeto, "conex_filtros_webb", ComboBox7.Text, False)
        INIWrite(iniPath, projeto, "conex_filtrosc", ComboBox10.Text, False)
        INIWrite(iniPath, projeto, "conex_filtros_webc", ComboBox9.Text, False)
        INIWrite(iniPath, projeto, "conex_filtrosd", ComboBox12.Text, False)
        INIWrite(iniPath, projeto, "conex_filtros_webd", ComboBox11.Text, False)
        INIWrite(iniPath, projeto, "conex_filtrose", ComboBox14.Text, False)
        INIWrite(iniPath, projeto, "conex_filtros_webe", ComboBox13.Text, False)
        INIWrite(iniPath, projeto, "conex_filtrosh", ComboBox16.Text, False)
        INIWrite(iniPath, projeto, "conex_filtros_webh", ComboBox15.Text, False)
        ' Each query_filtro* key is written empty. The query text itself is stored in the .memo
        ' files written at the end of this method.
        INIWrite(iniPath, projeto, "query_filtro", "", False)
        INIWrite(iniPath, projeto, "campo_filtro", TextBox15.Text, False)
        INIWrite(iniPath, projeto, "nome_filtro", TextBox14.Text, False)
        INIWrite(iniPath, projeto, "todos_filtro", CheckBox4.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtron", CheckBox45.Checked, False)
        INIWrite(iniPath, projeto, "mostrar_todos_filtro", CheckBox38.Checked, False)
        INIWrite(iniPath, projeto, "todos_final", CheckBox8.Checked, False)
        ' These two flags go to the file at sPath instead of the project INI, under the same
        ' project-named section.
        INIWrite(sPath, projeto, "filtrolivre", CheckBox16.Checked, False)
        INIWrite(sPath, projeto, "sfiltro", CheckBox15.Checked, False)
        INIWrite(iniPath, projeto, "mostrar_todos_filtroa", CheckBox39.Checked, False)
        INIWrite(iniPath, projeto, "mostrar_todos_filtrob", CheckBox40.Checked, False)
        INIWrite(iniPath, projeto, "mostrar_todos_filtroc", CheckBox41.Checked, False)
        INIWrite(iniPath, projeto, "mostrar_todos_filtrod", CheckBox42.Checked, False)
        INIWrite(iniPath, projeto, "mostrar_todos_filtroe", CheckBox43.Checked, False)
        INIWrite(iniPath, projeto, "mostrar_todos_filtroh", CheckBox44.Checked, False)
        ' The audit entry is recorded at this point, before the rest of the keys and the .memo
        ' files are written.
        grava_auditoria(projeto, "filtros adicionais", nform.login, "salvo")
        INIWrite(iniPath, projeto, "invisivelum", CheckBox27.Checked, False)
        INIWrite(iniPath, projeto, "invisiveluma", CheckBox28.Checked, False)
        INIWrite(iniPath, projeto, "invisivelumb", CheckBox29.Checked, False)
        INIWrite(iniPath, projeto, "invisivelumc", CheckBox30.Checked, False)
        INIWrite(iniPath, projeto, "invisivelumd", CheckBox31.Checked, False)
        INIWrite(iniPath, projeto, "invisivelume", CheckBox32.Checked, False)
        INIWrite(iniPath, projeto, "invisivelumh", CheckBox33.Checked, False)
        INIWrite(iniPath, projeto, "tam_filtro", TextBox10.Text, False)
        INIWrite(iniPath, projeto, "tam_filtro_a", TextBox11.Text, False)
        INIWrite(iniPath, projeto, "tam_filtro_b", TextBox12.Text, False)
        INIWrite(iniPath, projeto, "tam_filtro_c", TextBox16.Text, False)
        INIWrite(iniPath, projeto, "tam_filtro7", TextBox24.Text, False)
        INIWrite(iniPath, projeto, "tam_filtro8", TextBox29.Text, False)
        INIWrite(iniPath, projeto, "query_filtroa", "", False)
        INIWrite(iniPath, projeto, "campo_filtroa", TextBox1.Text, False)
        INIWrite(iniPath, projeto, "nome_filtroa", Trim(TextBox2.Text), False)
        INIWrite(iniPath, projeto, "todos_filtroa", CheckBox1.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtrona", CheckBox46.Checked, False)
        INIWrite(iniPath, projeto, "todos_finala", CheckBox9.Checked, False)
        INIWrite(iniPath, projeto, "query_filtrob", "", False)
        INIWrite(iniPath, projeto, "campo_filtrob", TextBox4.Text, False)
        INIWrite(iniPath, projeto, "nome_filtrob", TextBox5.Text, False)
        INIWrite(iniPath, projeto, "todos_filtrob", CheckBox2.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtronb", CheckBox47.Checked, False)
        INIWrite(iniPath, projeto, "todos_finalb", CheckBox10.Checked, False)
        INIWrite(iniPath, projeto, "query_filtroc", "", False)
        INIWrite(iniPath, projeto, "campo_filtroc", TextBox7.Text, False)
        INIWrite(iniPath, projeto, "nome_filtroc", TextBox8.Text, False)
        INIWrite(iniPath, projeto, "todos_filtroc", CheckBox3.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtronc", CheckBox48.Checked, False)
        INIWrite(iniPath, projeto, "todos_finalc", CheckBox11.Checked, False)
        INIWrite(iniPath, projeto, "query_filtrod", "", False)
        INIWrite(iniPath, projeto, "campo_filtrod", TextBox18.Text, False)
        INIWrite(iniPath, projeto, "nome_filtrod", TextBox19.Text, False)
        INIWrite(iniPath, projeto, "todos_filtrod", CheckBox6.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtrond", CheckBox49.Checked, False)
        INIWrite(iniPath, projeto, "tam_filtro_d", TextBox17.Text, False)
        INIWrite(iniPath, projeto, "todos_finald", CheckBox12.Checked, False)
        INIWrite(iniPath, projeto, "query_filtroe", "", False)
        INIWrite(iniPath, projeto, "campo_filtroe", TextBox22.Text, False)
        INIWrite(iniPath, projeto, "campo_filtroh", TextBox35.Text, False)
        INIWrite(iniPath, projeto, "campo_filtrof", TextBox30.Text, False)
        INIWrite(iniPath, projeto, "campo_filtrog", TextBox31.Text, False)
        INIWrite(iniPath, projeto, "nome_filtroe", TextBox23.Text, False)
        INIWrite(iniPath, projeto, "nome_filtroh", TextBox36.Text, False)
        INIWrite(iniPath, projeto, "todos_filtroe", CheckBox7.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtrone", CheckBox50.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtroh", CheckBox37.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtronh", CheckBox51.Checked, False)
        INIWrite(iniPath, projeto, "tam_filtro_e", TextBox21.Text, False)
        INIWrite(iniPath, projeto, "tam_filtro_h", TextBox34.Text, False)
        INIWrite(iniPath, projeto, "todos_finale", CheckBox13.Checked, False)
        INIWrite(iniPath, projeto, "nome_filtroi", TextBox39.Text, False)
        INIWrite(iniPath, projeto, "campo_filtroi", TextBox38.Text, False)
        INIWrite(iniPath, projeto, "tam_filtro_i", TextBox37.Text, False)
        INIWrite(iniPath, projeto, "todos_filtroi", CheckBox22.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtroni", CheckBox18.Checked, False)
        INIWrite(iniPath, projeto, "invisivelumi", CheckBox21.Checked, False)
        INIWrite(iniPath, projeto, "mostrar_todos_filtroi", CheckBox19.Checked, False)
        INIWrite(iniPath, projeto, "todos_finali", CheckBox20.Checked, False)
        INIWrite(iniPath, projeto, "nome_filtroj", TextBox43.Text, False)
        INIWrite(iniPath, projeto, "campo_filtroj", TextBox42.Text, False)
        INIWrite(iniPath, projeto, "tam_filtro_j", TextBox41.Text, False)
        INIWrite(iniPath, projeto, "todos_filtroj", CheckBox34.Checked, False)
        INIWrite(iniPath, projeto, "todos_filtronj", CheckBox23.Checked, False)
        INIWrite(iniPath, projeto, "invisivelumj", CheckBox26.Checked, False)
        INIWrite(iniPath, projeto, "mostrar_todos_filtroj", CheckBox24.Checked, False)
        INIWrite(iniPath, projeto, "todos_finalj", CheckBox25.Checked, False)
        INIWrite(iniPath, projeto, "filtrolivre1", TextBox25.Text, False)
        INIWrite(iniPath, projeto, "filtrolivre2", TextBox26.Text, False)
        ' The default_livre keys are always reset to empty on save.
        INIWrite(iniPath, projeto, "default_livre1", "", False)
        INIWrite(iniPath, projeto, "default_livre2", "", False)
        INIWrite(iniPath, projeto, "barras7", CheckBox17.Checked, False)
        ' Each call overwrites one .memo file. The slot name passed here must match the slot whose
        ' text box is read, because the same TextBox-to-slot pairing is used by aq and by the
        ' Testar menu.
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
        status.Text = "Filtros salvos."

    End Sub
    ''' <summary>
    ''' Builds &lt;pastaprojeto&gt;\TXTs\&lt;projeto&gt;\&lt;projeto&gt;_&lt;str&gt;.memo. For
    ''' projeto "Vendas" and str "filtroa" this gives ...\TXTs\Vendas\Vendas_filtroa.memo.
    ''' </summary>
    Public Sub salvaf(ByVal str As String, ByVal cont As String)
        Dim path As String = pastaprojeto & "\TXTs\" & projeto
        Dim strFile As String = path & "\" & projeto & "_" & str & ".memo"
        ' StreamWriter replaces any existing file. It throws if the project's TXTs subfolder does
        ' not exist.
        Dim writer As New System.IO.StreamWriter(strFile)
        ' WriteLine adds a line break after the content, so the saved file ends with one extra
        ' newline.
        writer.WriteLine(cont)
        writer.Close()
    End Sub
    ''' <summary>
    ''' Returns False when a non-empty slot has an empty slot before it. Only slots 1 through 6 are
    ''' checked. For example, with slots 1 and 3 filled and slot 2 empty: at i=3 the inner loop
    ''' finds p=2 empty, shows the warning and sets ok to False.
    ''' </summary>
    Public Function testa_seq() As Boolean

        Dim ok As Boolean = True
        Dim i As Integer = 6
        Do While i >= 1
            If Trim(aq(i)) <> "" Then
                ' The scan goes downward from the slot just before i, and the flag stays False
                ' once any gap is found.
                For p = i - 1 To 1 Step -1
                    If Trim(aq(p)) = "" Then
                        MsgBox("Atenção, existem filtros anteriores em branco, utilize os filtros na sequencia!")
                        ok = False
                    End If
                Next
            End If
            i = i - 1
        Loop
        Return ok
    End Function
    ''' <summary>
    ''' Maps a slot number to its query text box. Numbers 7, 8 and 9 map to TextBox40, TextBox44 and
    ''' TextBox32, the same pairing as tab pages 7–9 in the Testar menu.
    ''' </summary>
    Public Function aq(x As Integer) As String
        Dim Str As String

        Select Case x
            Case 1
                Str = TextBox13.Text
            Case 2
                Str = TextBox3.Text
            Case 3
                Str = TextBox6.Text
            Case 4
                Str = TextBox9.Text
            Case 5
                Str = TextBox20.Text
            Case 6
                Str = TextBox28.Text
            Case 9
                Str = TextBox32.Text
            Case 7
                Str = TextBox40.Text
            Case 8
                Str = TextBox44.Text
        End Select
        ' Line breaks are removed before trimming, so a box that holds only blank lines counts as
        ' empty for testa_seq.
        Str = Replace(Str, ControlChars.Lf, "")
        Str = Replace(Str, ControlChars.Cr, "")
        Str = Trim(Str)
        Return Str

    End Function
    ''' <summary>
    ''' Runs a query only to see whether it executes. The filled DataTable is discarded, so success
    ''' just means no exception was raised.
    ''' </summary>
    Public Sub testar(ByVal queryf As String)
        Dim conexf As String
        Dim tipoconex, connstr As String
        ' Reads the connection saved by salvar from ComboBox5. This is why the menu handler saves
        ' before testing.
        conexf = INIRead(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "conexao_filtros", "", False, False)
        tipoconex = ""
        connstr = ""
        ' An empty value or "Conexão do Projeto" selects the project's own connection. Any other
        ' value is taken as a section name in the sPath file, which holds that connection's type
        ' and string.
        If Trim(conexf) <> "" And Trim(conexf) <> "Conexão do Projeto" Then
            tipoconex = INIRead(sPath, conexf, "tipo_stringODBC", "", False, False)
            connstr = INIRead(sPath, conexf, "nome_stringODBC", "", False, False)
        Else
            connstr = connstring()
            tipoconex = acha_conexao("")
        End If
        grava_log("conexao filtro: ", connstr, tipoconex, "")
        ' The literal token "path" in the connection string is replaced by the project folder, so
        ' connection strings can refer to files under the project.
        connstr = Replace(connstr, "path", pastaprojeto)
        Dim con1 = oconexao(connstr, tipoconex, acha_tipoc(tipoconex), "", "")
        ' The query goes through nform.repq and then nform.repc before it runs, the same steps
        ' nform applies elsewhere.
        queryf = nform.repc(nform.repq(queryf), "", Nothing, Nothing)
        Dim cmd1 = ocommand(queryf, con1, "", "", acha_tipoc(tipoconex), "")
        cmd1.CommandTimeout = 5000
        ' Only the adapter creation and Fill are inside the Try, so errors raised there are shown
        ' as a message box instead of propagating.
        Try
            Dim tb2 As New TextBox
            tb2.Text = queryf
            Dim ad1 = odataadapter(cmd1, "", Trim(connstr), acha_tipoc(tipoconex))
            Dim dbt1 As New DataTable
            ad1.Fill(dbt1)

            MsgBox("Filtro executado com sucesso!")
        Catch ex As Exception
            MsgBox("Erro ao executar query: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Tab page index selects which slot's query is saved and tested: 1 is the base filter, 2–6 are
    ''' slots a–e, 7 is i, 8 is j and 9 is h. Index 0 and any other index do nothing, not even a
    ''' save.
    ''' </summary>
    Private Sub TestarFiltroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestarFiltroToolStripMenuItem.Click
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
