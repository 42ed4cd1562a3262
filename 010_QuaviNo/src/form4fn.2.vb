' Loads the additional-filter settings form for the current project: it copies the window's icon
' and caption from form4_projeton, runs the translation and tutorial helpers, then fills each
' control from keys in the projeto section of the file returned by pconfig(). The connection combo
' boxes are rebuilt from scratch in three steps: a fixed first entry, then section names of ODBC
' entries scanned from sPath and spathg, then the stored choice restored over them. Each filter
' slot (blank suffix, a to e, h, i, j, plus two free filters) has its own query, field, name, size
' and checkbox keys, and a blank query falls back to lee. Settings are only read here; nothing is
' written back.
Imports System.IO.File
Imports System.Data.OracleClient
Imports System.Text
Imports System.Text.Encoding
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts.Native
Imports DevExpress.Utils
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraGauges.Win.Themes
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraMap.Native
Imports DevExpress.XtraExport.Implementation
Imports DevExpress.DataAccess.Excel
Imports Arctorus.Documents
Partial Public Class form4fn
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Control values come straight from stored text, so a missing key leaves a text box empty or
    ''' uses the default passed to INIRead.
    ''' </summary>
    Private Sub Form4f_Load(sender As Object, e As EventArgs)
        Me.Icon = form4_projeton.Icon
        Me.Text = form4_projeton.Text
        ' All three helpers get the same "filtroadicional" key, which selects this form's entries
        ' in the translation and tutorial data.
        manual_translate(Me, "filtroadicional")
        tutorial(Me.MenuStrip1, "filtroadicional")
        idioma(Me, "filtroadicional")
        ' The $ suffix makes str a String; it holds the current line in both file scans below.
        Dim str$
        Label2.Text = projeto
        ' pfg is computed once and used for almost every read below; only CheckBox16 and
        ' CheckBox15 read from sPath instead.
        Dim pfg$ = pconfig()
        TextBox13.Text = INIRead(pfg, projeto, "query_filtro", "", False, False)
        TextBox15.Text = INIRead(pfg, projeto, "campo_filtro", "", False, False)
        TextBox14.Text = INIRead(pfg, projeto, "nome_filtro", "", False, False)

        ' IIf evaluates both arguments, so INIRead runs twice here. If the stored value is blank,
        ' the string "False" is used instead, and the result is converted to Boolean implicitly,
        ' e.g. "True" gives Checked = True.
        CheckBox4.Checked = IIf(INIRead(pfg, projeto, "todos_filtro", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtro", "False", False, False), "False")
        CheckBox45.Checked = IIf(INIRead(pfg, projeto, "todos_filtron", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtron", "False", False, False), "False")
        CheckBox38.Checked = INIRead(pfg, projeto, "mostrar_todos_filtro", "False", False, False)
        CheckBox8.Checked = IIf(INIRead(pfg, projeto, "todos_final", "False", False, False) <> "", INIRead(pfg, projeto, "todos_final", "False", False, False), "False")
        ' Unlike its neighbours, this read uses sPath and passes a Boolean False as the default
        ' rather than the string "False".
        CheckBox16.Checked = INIRead(sPath, projeto, "filtrolivre", False, False, False)
        ' The value is trimmed before the implicit Boolean conversion, so stray spaces around
        ' "True" or "False" do not matter.
        CheckBox15.Checked = Trim(INIRead(sPath, projeto, "sfiltro", "False", False, False))
        CheckBox39.Checked = INIRead(pfg, projeto, "mostrar_todos_filtroa", "False", False, False)
        CheckBox40.Checked = INIRead(pfg, projeto, "mostrar_todos_filtrob", "False", False, False)
        CheckBox41.Checked = INIRead(pfg, projeto, "mostrar_todos_filtroc", "False", False, False)
        CheckBox42.Checked = INIRead(pfg, projeto, "mostrar_todos_filtrod", "False", False, False)
        CheckBox43.Checked = INIRead(pfg, projeto, "mostrar_todos_filtroe", "False", False, False)
        CheckBox44.Checked = INIRead(pfg, projeto, "mostrar_todos_filtroh", "False", False, False)


        ' All sixteen lists are cleared first, so reloading the form does not duplicate entries.
        ComboBox5.Items.Clear()
        ComboBox1.Items.Clear()
        ComboBox12.Items.Clear()
        ComboBox11.Items.Clear()
        ComboBox14.Items.Clear()
        ComboBox13.Items.Clear()
        ComboBox16.Items.Clear()
        ComboBox15.Items.Clear()
        ComboBox10.Items.Clear()
        ComboBox9.Items.Clear()
        ComboBox8.Items.Clear()
        ComboBox7.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox6.Items.Clear()
        ComboBox4.Items.Clear()
        ' These eight combo boxes form the project-connection set; each starts with the same fixed
        ' first entry.
        ComboBox5.Items.Add("Conexão do Projeto")
        ComboBox16.Items.Add("Conexão do Projeto")
        ComboBox14.Items.Add("Conexão do Projeto")
        ComboBox12.Items.Add("Conexão do Projeto")
        ComboBox10.Items.Add("Conexão do Projeto")
        ComboBox8.Items.Add("Conexão do Projeto")
        ComboBox6.Items.Add("Conexão do Projeto")
        ComboBox3.Items.Add("Conexão do Projeto")

        ' The other eight combo boxes form the web-connection set; of them, only ComboBox1 also
        ' receives scanned names below.
        ComboBox1.Items.Add("Conexão do Projeto Web")
        ComboBox15.Items.Add("Conexão do Projeto Web")
        ComboBox13.Items.Add("Conexão do Projeto Web")
        ComboBox11.Items.Add("Conexão do Projeto Web")
        ComboBox9.Items.Add("Conexão do Projeto Web")
        ComboBox7.Items.Add("Conexão do Projeto Web")
        ComboBox4.Items.Add("Conexão do Projeto Web")
        ComboBox2.Items.Add("Conexão do Projeto Web")

        ' These two values are only applied after both file scans, once the lists hold their
        ' entries.
        Dim conex$ = INIRead(pfg, projeto, "conexao_filtros", "", False, False)
        Dim conexw$ = INIRead(pfg, projeto, "conexao_filtros_web", "", False, False)

        ' Encoding.Default reads the file in the system ANSI code page. An empty file gives UBound
        ' -1 and the loop does not run.
        Dim fs = ReadAllLines(sPath, Encoding.Default)
        ' Each line containing "nome_stringODBC" marks a connection entry whose name is the
        ' section header above it.
        For i = 0 To UBound(fs)
            str = fs(i)
            If InStr(str, "nome_stringODBC") > 0 Then
                Dim str4 = "", p = 0
                ' Walks back to the nearest earlier line containing "]"; any such line counts, not
                ' only headers. If i is 0 the loop does not run and p stays 0.
                For i4 = i - 1 To 0 Step -1
                    p = InStr(fs(i4), "]")
                    If p > 0 Then
                        str4 = fs(i4)
                        Exit For
                    End If
                Next
                ' p is 0 when no earlier line held "]", and the entry is then skipped.
                If p > 0 Then
                    ' The header must start with "[" in column one, because Mid begins at
                    ' character 2. Example: "[Vendas]" gives p = 8, so Mid(str4, 2, 6) returns
                    ' "Vendas".
                    Dim novo = Trim(Mid(str4, 2, p - 2))
                    ' A section whose name, passed through acha_idioma and trimmed, equals the
                    ' fixed first entry is skipped, so it is not listed twice.
                    If Trim(acha_idioma(novo, Nothing, 0)) <> "Conexão do Projeto" Then
                        ' Names from sPath go to ComboBox1 as well as to the eight
                        ' project-connection boxes.
                        ComboBox1.Items.Add(novo)
                        ComboBox5.Items.Add(novo)
                        ComboBox16.Items.Add(novo)
                        ComboBox12.Items.Add(novo)
                        ComboBox14.Items.Add(novo)
                        ComboBox10.Items.Add(novo)
                        ComboBox8.Items.Add(novo)
                        ComboBox6.Items.Add(novo)
                        ComboBox3.Items.Add(novo)
                    End If
                End If
            End If
        Next

        ' The same scan is run on spathg, but its names go only to the eight project-connection
        ' boxes and never to ComboBox1. A name found in both files appears twice in those eight
        ' lists.
        Dim fs2 = ReadAllLines(spathg, Encoding.Default)
        For i = 0 To UBound(fs2)
            str = fs2(i)
            If InStr(str, "nome_stringODBC") > 0 Then
                Dim str4 = "", p = 0
                For i4 = i - 1 To 0 Step -1
                    p = InStr(fs2(i4), "]")
                    If p > 0 Then
                        str4 = fs2(i4)
                        Exit For
                    End If
                Next
                If p > 0 Then
                    Dim novo = Trim(Mid(str4, 2, p - 2))
                    If Trim(acha_idioma(novo, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox5.Items.Add(novo)
                        ComboBox16.Items.Add(novo)
                        ComboBox12.Items.Add(novo)
                        ComboBox14.Items.Add(novo)
                        ComboBox10.Items.Add(novo)
                        ComboBox8.Items.Add(novo)
                        ComboBox6.Items.Add(novo)
                        ComboBox3.Items.Add(novo)
                    End If
                End If
            End If

        Next

        ' Only non-blank stored names overwrite a box's text. Assigning them after the lists are
        ' filled lets a saved name match an existing entry.
        If Trim(conex) <> "" Then ComboBox5.Text = conex
        If Trim(conexw) <> "" Then ComboBox1.Text = conexw

        ' conex is reused for each slot's key. The suffixes a, b, c, d, e and h map to ComboBox6,
        ' 8, 10, 12, 14 and 16, and the base key maps to ComboBox3.
        conex = INIRead(pfg, projeto, "conex_filtros", "", False, False)
        If Trim(conex) <> "" Then ComboBox3.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtrosa", "", False, False)
        If Trim(conex) <> "" Then ComboBox6.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtrosb", "", False, False)
        If Trim(conex) <> "" Then ComboBox8.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtrosc", "", False, False)
        If Trim(conex) <> "" Then ComboBox10.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtrosd", "", False, False)
        If Trim(conex) <> "" Then ComboBox12.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtrose", "", False, False)
        If Trim(conex) <> "" Then ComboBox14.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtrosh", "", False, False)
        If Trim(conex) <> "" Then ComboBox16.Text = conex

        ' For the web keys, the base key maps to ComboBox2, and the suffixes a, b, c, d, e and h
        ' map to ComboBox4, 7, 9, 11, 13 and 15.
        conex = INIRead(pfg, projeto, "conex_filtros_web", "", False, False)
        If Trim(conex) <> "" Then ComboBox2.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtros_weba", "", False, False)
        If Trim(conex) <> "" Then ComboBox4.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtros_webb", "", False, False)
        If Trim(conex) <> "" Then ComboBox7.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtros_webc", "", False, False)
        If Trim(conex) <> "" Then ComboBox9.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtros_webd", "", False, False)
        If Trim(conex) <> "" Then ComboBox11.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtros_webe", "", False, False)
        If Trim(conex) <> "" Then ComboBox13.Text = conex
        conex = INIRead(pfg, projeto, "conex_filtros_webh", "", False, False)
        If Trim(conex) <> "" Then ComboBox15.Text = conex

        ' These per-slot flags pass the stored text through unchanged, with no blank-value guard
        ' like the IIf lines.
        CheckBox27.Checked = INIRead(pfg, projeto, "invisivelum", "False", False, False)
        CheckBox28.Checked = INIRead(pfg, projeto, "invisiveluma", "False", False, False)
        CheckBox29.Checked = INIRead(pfg, projeto, "invisivelumb", "False", False, False)
        CheckBox30.Checked = INIRead(pfg, projeto, "invisivelumc", "False", False, False)
        CheckBox31.Checked = INIRead(pfg, projeto, "invisivelumd", "False", False, False)
        CheckBox32.Checked = INIRead(pfg, projeto, "invisivelume", "False", False, False)
        CheckBox33.Checked = INIRead(pfg, projeto, "invisivelumh", "False", False, False)


        ' The size keys are shown as raw text; no numeric check is done here.
        TextBox10.Text = INIRead(pfg, projeto, "tam_filtro", "", False, False)
        TextBox11.Text = INIRead(pfg, projeto, "tam_filtro_a", "", False, False)
        TextBox12.Text = INIRead(pfg, projeto, "tam_filtro_b", "", False, False)
        TextBox16.Text = INIRead(pfg, projeto, "tam_filtro_c", "", False, False)
        TextBox24.Text = INIRead(pfg, projeto, "tam_filtro7", "", False, False)
        TextBox29.Text = INIRead(pfg, projeto, "tam_filtro8", "", False, False)


        ' Slots a, b and c each read a query, field and name, then three flags through the same
        ' blank-to-"False" IIf guard.
        TextBox3.Text = INIRead(pfg, projeto, "query_filtroa", "", False, False)
        TextBox1.Text = INIRead(pfg, projeto, "campo_filtroa", "", False, False)
        TextBox2.Text = INIRead(pfg, projeto, "nome_filtroa", "", False, False)
        CheckBox1.Checked = IIf(INIRead(pfg, projeto, "todos_filtroa", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtroa", "False", False, False), "False")
        CheckBox46.Checked = IIf(INIRead(pfg, projeto, "todos_filtrona", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtrona", "False", False, False), "False")
        CheckBox9.Checked = IIf(INIRead(pfg, projeto, "todos_finala", "False", False, False) <> "", INIRead(pfg, projeto, "todos_finala", "False", False, False), "False")

        TextBox6.Text = INIRead(pfg, projeto, "query_filtrob", "", False, False)
        TextBox4.Text = INIRead(pfg, projeto, "campo_filtrob", "", False, False)
        TextBox5.Text = INIRead(pfg, projeto, "nome_filtrob", "", False, False)
        CheckBox2.Checked = IIf(INIRead(pfg, projeto, "todos_filtrob", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtrob", "False", False, False), "False")
        CheckBox47.Checked = IIf(INIRead(pfg, projeto, "todos_filtronb", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtronb", "False", False, False), "False")
        CheckBox10.Checked = IIf(INIRead(pfg, projeto, "todos_finalb", "False", False, False) <> "", INIRead(pfg, projeto, "todos_finalb", "False", False, False), "False")

        TextBox9.Text = INIRead(pfg, projeto, "query_filtroc", "", False, False)
        TextBox7.Text = INIRead(pfg, projeto, "campo_filtroc", "", False, False)
        TextBox8.Text = INIRead(pfg, projeto, "nome_filtroc", "", False, False)
        CheckBox3.Checked = IIf(INIRead(pfg, projeto, "todos_filtroc", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtroc", "False", False, False), "False")
        CheckBox48.Checked = IIf(INIRead(pfg, projeto, "todos_filtronc", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtronc", "False", False, False), "False")
        CheckBox11.Checked = IIf(INIRead(pfg, projeto, "todos_finalc", "False", False, False) <> "", INIRead(pfg, projeto, "todos_finalc", "False", False, False), "False")

        TextBox20.Text = INIRead(pfg, projeto, "query_filtrod", "", False, False)
        TextBox18.Text = INIRead(pfg, projeto, "campo_filtrod", "", False, False)
        TextBox19.Text = INIRead(pfg, projeto, "nome_filtrod", "", False, False)
        CheckBox6.Checked = IIf(INIRead(pfg, projeto, "todos_filtrod", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtrod", "False", False, False), "False")
        CheckBox49.Checked = IIf(INIRead(pfg, projeto, "todos_filtrond", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtrond", "False", False, False), "False")

        ' Slot d's size key is read here, between its other settings, rather than with the size
        ' keys above.
        TextBox17.Text = INIRead(pfg, projeto, "tam_filtro_d", "", False, False)
        CheckBox12.Checked = IIf(INIRead(pfg, projeto, "todos_finald", "False", False, False) <> "", INIRead(pfg, projeto, "todos_finald", "False", False, False), "False")

        ' Field and name keys for slots e, h, i, f and g are read together. Slots f and g have a
        ' field key only.
        TextBox22.Text = INIRead(pfg, projeto, "campo_filtroe", "", False, False)
        TextBox35.Text = INIRead(pfg, projeto, "campo_filtroh", "", False, False)
        TextBox23.Text = INIRead(pfg, projeto, "nome_filtroe", "", False, False)
        TextBox36.Text = INIRead(pfg, projeto, "nome_filtroh", "", False, False)
        TextBox30.Text = INIRead(pfg, projeto, "campo_filtrof", "", False, False)
        TextBox31.Text = INIRead(pfg, projeto, "campo_filtrog", "", False, False)
        TextBox39.Text = INIRead(pfg, projeto, "nome_filtroi", "", False, False)
        TextBox38.Text = INIRead(pfg, projeto, "campo_filtroi", "", False, False)

        ' Slots i and j read their flags without the IIf guard, and each blank query is filled
        ' from lee using the slot's own key.
        TextBox37.Text = INIRead(pfg, projeto, "tam_filtro_i", "", False, False)
        CheckBox22.Checked = INIRead(pfg, projeto, "todos_filtroi", "False", False, False)
        CheckBox18.Checked = INIRead(pfg, projeto, "todos_filtroni", "False", False, False)
        CheckBox21.Checked = INIRead(pfg, projeto, "invisivelumi", "False", False, False)
        CheckBox19.Checked = INIRead(pfg, projeto, "mostrar_todos_filtroi", "False", False, False)
        CheckBox20.Checked = INIRead(pfg, projeto, "todos_finali", "False", False, False)
        TextBox40.Text = INIRead(pfg, projeto, "query_filtroi", "", False, False)
        If Trim(TextBox40.Text) = "" Then
            TextBox40.Text = lee("filtroi")
        End If
        TextBox43.Text = INIRead(pfg, projeto, "nome_filtroj", "", False, False)
        TextBox42.Text = INIRead(pfg, projeto, "campo_filtroj", "", False, False)
        TextBox41.Text = INIRead(pfg, projeto, "tam_filtro_j", "", False, False)
        CheckBox34.Checked = INIRead(pfg, projeto, "todos_filtroj", "False", False, False)
        CheckBox23.Checked = INIRead(pfg, projeto, "todos_filtronj", "False", False, False)
        CheckBox26.Checked = INIRead(pfg, projeto, "invisivelumj", "False", False, False)
        CheckBox24.Checked = INIRead(pfg, projeto, "mostrar_todos_filtroj", "False", False, False)
        CheckBox25.Checked = INIRead(pfg, projeto, "todos_finalj", "False", False, False)
        TextBox44.Text = INIRead(pfg, projeto, "query_filtroj", "", False, False)
        If Trim(TextBox44.Text) = "" Then
            TextBox44.Text = lee("filtroj")
        End If

        ' The barras7 key is read on its own and is not tied to any filter slot.
        CheckBox17.Checked = INIRead(pfg, projeto, "barras7", "False", False, False)

        ' Slots e and h share the same guarded flag pattern as slots a to d.
        CheckBox7.Checked = IIf(INIRead(pfg, projeto, "todos_filtroe", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtroe", "False", False, False), "False")
        CheckBox50.Checked = IIf(INIRead(pfg, projeto, "todos_filtrone", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtrone", "False", False, False), "False")
        CheckBox37.Checked = IIf(INIRead(pfg, projeto, "todos_filtroh", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtroh", "False", False, False), "False")
        CheckBox51.Checked = IIf(INIRead(pfg, projeto, "todos_filtronh", "False", False, False) <> "", INIRead(pfg, projeto, "todos_filtronh", "False", False, False), "False")

        ' Sizes and final flags for slots e and h follow their name and field keys.
        TextBox21.Text = INIRead(pfg, projeto, "tam_filtro_e", "", False, False)
        TextBox34.Text = INIRead(pfg, projeto, "tam_filtro_h", "", False, False)
        CheckBox13.Checked = IIf(INIRead(pfg, projeto, "todos_finale", "False", False, False) <> "", INIRead(pfg, projeto, "todos_finale", "False", False, False), "False")
        CheckBox36.Checked = IIf(INIRead(pfg, projeto, "todos_finalh", "False", False, False) <> "", INIRead(pfg, projeto, "todos_finalh", "False", False, False), "False")

        ' A blank query (after trimming) is replaced by lee's text for the slot; a stored query
        ' always takes precedence.
        TextBox28.Text = INIRead(pfg, projeto, "query_filtroe", "", False, False)
        If Trim(TextBox28.Text) = "" Then
            TextBox28.Text = lee("filtroe")
        End If
        TextBox32.Text = INIRead(pfg, projeto, "query_filtroh", "", False, False)
        If Trim(TextBox32.Text) = "" Then
            TextBox32.Text = lee("filtroh")
        End If
        ' These fallbacks run after all reads, so the base slot and slots a to d also get lee's
        ' text when their stored query is blank.
        If Trim(TextBox20.Text) = "" Then
            TextBox20.Text = lee("filtrod")
        End If
        If Trim(TextBox13.Text) = "" Then
            TextBox13.Text = lee("filtro")
        End If
        If Trim(TextBox3.Text) = "" Then
            TextBox3.Text = lee("filtroa")
        End If
        If Trim(TextBox6.Text) = "" Then
            TextBox6.Text = lee("filtrob")
        End If
        If Trim(TextBox9.Text) = "" Then
            TextBox9.Text = lee("filtroc")
        End If

        ' The free-filter defaults use the default_livre1 and default_livre2 keys, falling back to
        ' lee("filtro7") and lee("filtro8").
        TextBox27.Text = INIRead(pfg, projeto, "default_livre1", "", False, False)
        If Trim(TextBox27.Text) = "" Then
            TextBox27.Text = lee("filtro7")
        End If
        TextBox33.Text = INIRead(pfg, projeto, "default_livre2", "", False, False)
        If Trim(TextBox33.Text) = "" Then
            TextBox33.Text = lee("filtro8")
        End If

        ' The free-filter values have no fallback, so blank keys leave these boxes empty.
        TextBox25.Text = INIRead(pfg, projeto, "filtrolivre1", "", False, False)
        TextBox26.Text = INIRead(pfg, projeto, "filtrolivre2", "", False, False)

    End Sub


End Class
