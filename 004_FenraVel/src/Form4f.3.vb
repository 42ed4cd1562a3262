' Saves and tests the filter settings of the project named in Label2. salvar copies each filter
' control into keys of the project's section in Configs\config_<project>.ini and a few flags into
' the sPath file. It sends each filter's query text to its own .memo file through salvaf and
' leaves the ini query keys empty. It also sets the shared projeto value that salvaf and testar
' build paths from, which is why the test menu saves first. testar runs one filter query against
' the filter connection and reports the outcome, while testa_seq and aq check that no filled query
' follows a blank earlier one.
Imports Devart.Data.[Universal]
Partial Public Class Form4f
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection names come in pairs: in salvar an even-numbered box feeds
    ''' conex_filtros&lt;letter&gt; and the odd box just below it feeds the _web key. For example,
    ''' ComboBox8 and ComboBox7 serve filter b, and ComboBox16 and ComboBox15 serve filter h.
    ''' </summary>
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Saved by salvar as the barras7 key.
    ''' </summary>
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' TextBox30 and TextBox31 hold the field names for filters f and g, and TextBox24 and
    ''' TextBox29 hold the sizes for filters 7 and 8. TextBox27 and TextBox33 hold the query text
    ''' saved to the filtro7 and filtro8 memo files, and TextBox25 and TextBox26 hold filtrolivre1
    ''' and filtrolivre2.
    ''' </summary>
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckBox18 to CheckBox22 and TextBox37 to TextBox39 hold the filter i keys. TextBox40 holds
    ''' filter i's query, which goes to a memo file and is item 7 in aq.
    ''' </summary>
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Saves without closing, so the form stays open for further edits or tests.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' If salvar throws, the exception skips Close and the form stays open.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Me.Close()
    End Sub

    Sub salvar()
        ' salvaf and testar build their paths from projeto, so it must be set from the label
        ' before any file is touched.
        projeto = Label2.Text
        pasta = projeto
        ' Every key below goes to a section named after the project, so each project's filters
        ' stay apart even if several share a file.
        Dim conffiltro As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        INIWrite(conffiltro, projeto, "habilitar_filtro", CStr(CheckBox5.Checked), False)
        INIWrite(conffiltro, projeto, "recarregar_filtro", CStr(CheckBox14.Checked), False)
        INIWrite(conffiltro, projeto, "conexao_filtros", ComboBox5.Text, False)
        INIWrite(conffiltro, projeto, "conexao_filtros_web", ComboBox1.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtros", ComboBox3.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtros_web", ComboBox2.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtrosa", ComboBox6.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtros_weba", ComboBox4.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtrosb", ComboBox8.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtros_webb", ComboBox7.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtrosc", ComboBox10.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtros_webc", ComboBox9.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtrosd", ComboBox12.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtros_webd", ComboBox11.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtrose", ComboBox14.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtros_webe", ComboBox13.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtrosh", ComboBox16.Text, False)
        INIWrite(conffiltro, projeto, "conex_filtros_webh", ComboBox15.Text, False)

        ' The query key is blanked on every save; the real query text is written to the filtro
        ' memo file at the end of this method.
        INIWrite(conffiltro, projeto, "query_filtro", "", False)
        INIWrite(conffiltro, projeto, "campo_filtro", TextBox15.Text, False)
        INIWrite(conffiltro, projeto, "nome_filtro", TextBox14.Text, False)
        INIWrite(conffiltro, projeto, "todos_filtro", CStr(CheckBox4.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtron", CStr(CheckBox45.Checked), False)
        INIWrite(conffiltro, projeto, "mostrar_todos_filtro", CStr(CheckBox38.Checked), False)
        INIWrite(conffiltro, projeto, "todos_final", CStr(CheckBox8.Checked), False)

        ' These two flags go to the sPath file rather than the project's config file, under the
        ' same project section.
        INIWrite(sPath, projeto, "filtrolivre", CStr(CheckBox16.Checked), False)
        INIWrite(sPath, projeto, "sfiltro", CStr(CheckBox15.Checked), False)

        INIWrite(conffiltro, projeto, "mostrar_todos_filtroa", CStr(CheckBox39.Checked), False)
        INIWrite(conffiltro, projeto, "mostrar_todos_filtrob", CStr(CheckBox40.Checked), False)
        INIWrite(conffiltro, projeto, "mostrar_todos_filtroc", CStr(CheckBox41.Checked), False)
        INIWrite(conffiltro, projeto, "mostrar_todos_filtrod", CStr(CheckBox42.Checked), False)
        INIWrite(conffiltro, projeto, "mostrar_todos_filtroe", CStr(CheckBox43.Checked), False)
        INIWrite(conffiltro, projeto, "mostrar_todos_filtroh", CStr(CheckBox44.Checked), False)
        ' The audit entry is written here, before the remaining keys and memo files.
        grava_auditoria(projeto, "filtros adicionais", form1.login, "salvo")

        INIWrite(conffiltro, projeto, "invisivelum", CStr(CheckBox27.Checked), False)
        INIWrite(conffiltro, projeto, "invisiveluma", CStr(CheckBox28.Checked), False)
        INIWrite(conffiltro, projeto, "invisivelumb", CStr(CheckBox29.Checked), False)
        INIWrite(conffiltro, projeto, "invisivelumc", CStr(CheckBox30.Checked), False)
        INIWrite(conffiltro, projeto, "invisivelumd", CStr(CheckBox31.Checked), False)
        INIWrite(conffiltro, projeto, "invisivelume", CStr(CheckBox32.Checked), False)
        INIWrite(conffiltro, projeto, "invisivelumh", CStr(CheckBox33.Checked), False)
        INIWrite(conffiltro, projeto, "tam_filtro", TextBox10.Text, False)
        INIWrite(conffiltro, projeto, "tam_filtro_a", TextBox11.Text, False)
        INIWrite(conffiltro, projeto, "tam_filtro_b", TextBox12.Text, False)
        INIWrite(conffiltro, projeto, "tam_filtro_c", TextBox16.Text, False)
        INIWrite(conffiltro, projeto, "tam_filtro7", TextBox24.Text, False)
        INIWrite(conffiltro, projeto, "tam_filtro8", TextBox29.Text, False)
        INIWrite(conffiltro, projeto, "query_filtroa", "", False)

        INIWrite(conffiltro, projeto, "campo_filtroa", TextBox1.Text, False)
        ' Only this filter name is trimmed; the other names and fields are stored exactly as
        ' typed.
        INIWrite(conffiltro, projeto, "nome_filtroa", Trim(TextBox2.Text), False)
        INIWrite(conffiltro, projeto, "todos_filtroa", CStr(CheckBox1.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtrona", CStr(CheckBox46.Checked), False)
        INIWrite(conffiltro, projeto, "todos_finala", CStr(CheckBox9.Checked), False)
        INIWrite(conffiltro, projeto, "query_filtrob", "", False)

        INIWrite(conffiltro, projeto, "campo_filtrob", TextBox4.Text, False)
        INIWrite(conffiltro, projeto, "nome_filtrob", TextBox5.Text, False)
        INIWrite(conffiltro, projeto, "todos_filtrob", CStr(CheckBox2.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtronb", CStr(CheckBox47.Checked), False)
        INIWrite(conffiltro, projeto, "todos_finalb", CStr(CheckBox10.Checked), False)
        INIWrite(conffiltro, projeto, "query_filtroc", "", False)

        INIWrite(conffiltro, projeto, "campo_filtroc", TextBox7.Text, False)
        INIWrite(conffiltro, projeto, "nome_filtroc", TextBox8.Text, False)
        INIWrite(conffiltro, projeto, "todos_filtroc", CStr(CheckBox3.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtronc", CStr(CheckBox48.Checked), False)
        INIWrite(conffiltro, projeto, "todos_finalc", CStr(CheckBox11.Checked), False)
        INIWrite(conffiltro, projeto, "query_filtrod", "", False)

        INIWrite(conffiltro, projeto, "campo_filtrod", TextBox18.Text, False)
        INIWrite(conffiltro, projeto, "nome_filtrod", TextBox19.Text, False)
        INIWrite(conffiltro, projeto, "todos_filtrod", CStr(CheckBox6.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtrond", CStr(CheckBox49.Checked), False)
        INIWrite(conffiltro, projeto, "tam_filtro_d", TextBox17.Text, False)
        INIWrite(conffiltro, projeto, "todos_finald", CStr(CheckBox12.Checked), False)
        INIWrite(conffiltro, projeto, "query_filtroe", "", False)

        INIWrite(conffiltro, projeto, "campo_filtroe", TextBox22.Text, False)
        ' Besides filter e, this block writes the field names for h, f and g, and the following
        ' lines add the name and flags for h.
        INIWrite(conffiltro, projeto, "campo_filtroh", TextBox35.Text, False)
        INIWrite(conffiltro, projeto, "campo_filtrof", TextBox30.Text, False)
        INIWrite(conffiltro, projeto, "campo_filtrog", TextBox31.Text, False)

        INIWrite(conffiltro, projeto, "nome_filtroe", TextBox23.Text, False)
        INIWrite(conffiltro, projeto, "nome_filtroh", TextBox36.Text, False)
        INIWrite(conffiltro, projeto, "todos_filtroe", CStr(CheckBox7.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtrone", CStr(CheckBox50.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtroh", CStr(CheckBox37.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtronh", CStr(CheckBox51.Checked), False)
        INIWrite(conffiltro, projeto, "tam_filtro_e", TextBox21.Text, False)
        INIWrite(conffiltro, projeto, "tam_filtro_h", TextBox34.Text, False)
        INIWrite(conffiltro, projeto, "todos_finale", CStr(CheckBox13.Checked), False)
        '======i
        INIWrite(conffiltro, projeto, "nome_filtroi", TextBox39.Text, False)
        ' Filter i writes the same key set as the lettered filters, including its invisibility and
        ' show-all flags, which other filters write in separate groups above.
        INIWrite(conffiltro, projeto, "campo_filtroi", TextBox38.Text, False)
        INIWrite(conffiltro, projeto, "tam_filtro_i", TextBox37.Text, False)
        INIWrite(conffiltro, projeto, "todos_filtroi", CStr(CheckBox22.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtroni", CStr(CheckBox18.Checked), False)
        INIWrite(conffiltro, projeto, "invisivelumi", CStr(CheckBox21.Checked), False)
        INIWrite(conffiltro, projeto, "mostrar_todos_filtroi", CStr(CheckBox19.Checked), False)
        INIWrite(conffiltro, projeto, "todos_finali", CStr(CheckBox20.Checked), False)

        ' Filter j mirrors filter i's keys, using TextBox41 to TextBox43 and CheckBox23 to
        ' CheckBox26 and CheckBox34.
        INIWrite(conffiltro, projeto, "nome_filtroj", TextBox43.Text, False)
        INIWrite(conffiltro, projeto, "campo_filtroj", TextBox42.Text, False)
        INIWrite(conffiltro, projeto, "tam_filtro_j", TextBox41.Text, False)
        INIWrite(conffiltro, projeto, "todos_filtroj", CStr(CheckBox34.Checked), False)
        INIWrite(conffiltro, projeto, "todos_filtronj", CStr(CheckBox23.Checked), False)
        INIWrite(conffiltro, projeto, "invisivelumj", CStr(CheckBox26.Checked), False)
        INIWrite(conffiltro, projeto, "mostrar_todos_filtroj", CStr(CheckBox24.Checked), False)
        INIWrite(conffiltro, projeto, "todos_finalj", CStr(CheckBox25.Checked), False)
        '=====

        INIWrite(conffiltro, projeto, "filtrolivre1", TextBox25.Text, False)
        INIWrite(conffiltro, projeto, "filtrolivre2", TextBox26.Text, False)
        ' Both default keys are always stored empty, whatever the form shows.
        INIWrite(conffiltro, projeto, "default_livre1", "", False)
        INIWrite(conffiltro, projeto, "default_livre2", "", False)

        INIWrite(conffiltro, projeto, "barras7", CStr(CheckBox17.Checked), False)

        ' Writes one memo file per filter, named by the suffix. For project P and suffix filtroa
        ' the file is pastaprojeto\TXTs\P\P_filtroa.memo.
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

        ' Reached only when every write above succeeded; an exception leaves the previous status
        ' text in place.
        status.Text = "Filtros salvos."
    End Sub
    ''' <summary>
    ''' Replaces the whole file with cont plus a line terminator, because StreamWriter(path)
    ''' overwrites. The TXTs\&lt;project&gt; folder must already exist, or the StreamWriter
    ''' constructor throws.
    ''' </summary>
    Sub salvaf(ByVal str As String, ByVal cont As String)
        Dim path As String
        Dim path0 As String
        path0 = pastaprojeto & "\TXTs\" & projeto & ""
        ' For projeto "P" and str "filtrod" this gives pastaprojeto\TXTs\P\P_filtrod.memo.
        path = path0 & "\" & projeto & "_" & str & ".memo"

        Dim file As System.IO.StreamWriter
        file = New System.IO.StreamWriter(path)

        file.WriteLine(cont)
        file.Close()
    End Sub
    ''' <summary>
    ''' Returns False if any nonblank query among items 1 to 6 has a blank item before it; items 7
    ''' to 9 are not checked. One message appears for each blank item found below each filled one.
    ''' </summary>
    Function testa_seq() As Boolean
        testa_seq = True
        ' Example: if items 1 and 2 are blank and item 3 is filled, z=3 finds two blanks and shows
        ' the message twice. Items 4 to 6, being blank, start no inner loop.
        For z = 6 To 1 Step -1
            If Trim(aq(z)) <> "" Then
                Dim x As Integer = z
                x -= 1
                While x >= 1
                    If Trim(aq(x)) = "" Then
                        MsgBox("Atenção, existem filtros anteriores em branco, utilize os filtros na sequencia!")
                        testa_seq = False
                    End If
                    x -= 1
                End While
            End If
        Next
    End Function
    ''' <summary>
    ''' Maps a filter number to its query box with the same numbering as the test menu's tabs: 1 to
    ''' 6 are filtro and filtroa to filtroe, 7 is filter i, 8 is filter j and 9 is filter h.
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

        ' Line breaks and surrounding spaces are removed, so a box holding only blank lines counts
        ' as empty. In this file the result is only tested for blankness.
        aq = Replace(aq, vbLf, "")
        aq = Replace(aq, vbCr, "")
        aq = Trim(aq)
    End Function

    ''' <summary>
    ''' Runs the query once through a data adapter, only to show whether it executes. The rows are
    ''' filled into a local table and then discarded.
    ''' </summary>
    Sub testar(ByVal queryf As String)
        ' Reads the filter connection from the config file that salvar just wrote, so the current
        ' ComboBox5 choice is used.
        Dim Conexao As String = INIRead(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "conexao_filtros", "", False, False)
        Dim tcon As String = ""
        Dim stringconx As String = ""
        ' A named connection is looked up in the sPath file under its own section. An empty value
        ' or the project-connection option falls back to connstring() and acha_conexao("").
        If Trim(Conexao) <> "" And Trim(Conexao) <> "Conexão do Projeto" Then
            tcon = INIRead(sPath, Conexao, "tipo_stringODBC", "", False, False)
            stringconx = INIRead(sPath, Conexao, "nome_stringODBC", "", False, False)
        Else
            stringconx = connstring()
            tcon = acha_conexao("")
        End If
        ' Logged before the path substitution, so the log still shows the placeholder.
        grava_log("conexao filtro: ", stringconx, tcon, "")
        ' Lets connection strings refer to files inside the project folder through the word path.
        stringconx = Replace(stringconx, "path", pastaprojeto)
        Dim con1 = oconexao(stringconx, tcon, acha_tipoc(tcon), "", "")
        ' The query goes through form1.repq first and then form1.repc, and the resulting text is
        ' what gets executed.
        queryf = form1.repc(form1.repq(queryf), "", Nothing, Nothing)
        Dim cmd1 As Object = ocommand(queryf, con1, "", "", acha_tipoc(tcon), "")
        ' For an ADO.NET command this is 5000 seconds, so long-running filters are not cut off
        ' during a test.
        cmd1.CommandTimeout = 5000

        ' Only the adapter and fill are guarded. Failures while creating the connection or command
        ' above propagate to the caller instead of showing this message.
        Try
            Dim tb2 As New TextBox
            tb2.Text = queryf
            Dim da = odataadapter(cmd1, "", Trim(stringconx), acha_tipoc(tcon))

            Dim dt As New DataTable

            da.Fill(dt)
            MsgBox("Filtro executado com sucesso!")

        Catch ex As Exception
            MsgBox("Erro ao executar query: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Tab 0 and any other index do nothing, not even save. Each handled tab saves first because
    ''' testar reads the connection and project from what salvar stores.
    ''' </summary>
    Private Sub TestarFiltroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestarFiltroToolStripMenuItem.Click
        Select Case TabControl1.SelectedIndex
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
