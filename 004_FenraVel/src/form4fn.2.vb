' Fills a filter-settings dialog when it loads, using per-project keys read through INIRead. Most
' keys come from the file returned by pconfig(). Two flags and the list of connection names come
' from sPath, and more connection names come from spathg. Each connection combo box is cleared,
' given a fixed first entry, filled with section names scanned from the raw file lines, and only
' then set to its saved selection. Query boxes left blank by the file fall back to lee values. The
' handler relies on projeto, sPath and spathg being set before the form opens, because every read
' uses projeto as its section.
Imports DevExpress.Dashboard
Imports DevExpress.UserSkins
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.Utils

Partial Public Class form4fn
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Load handler that sets up the whole form in one pass. Later steps depend on earlier ones:
    ''' combo lists must be filled before their saved Text is applied, and each query box is read
    ''' before its blank check runs.
    ''' </summary>
    Private Sub Form4f_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form4_projeton.Icon
        Me.Text = form4_projeton.Text
        ' These three calls run before any values are loaded, so wherever they set text on a
        ' control that is assigned below, the saved value replaces it.
        Call manual_translate(Me, "filtroadicional")
        Call tutorial(MenuStrip1, "filtroadicional")
        Call idioma(Me, "filtroadicional")

        ' projeto is shown here and is also the section name for every INIRead call in this
        ' handler.
        Label2.Text = projeto
        ' spath2 holds nearly every key read below. Only filtrolivre and sfiltro are read from
        ' sPath instead.
        Dim spath2 As String = pconfig()

        ' Checked is set from a string through implicit conversion, so "True" or "False" (any
        ' case, with Trim removing padding) are accepted. The default "True" leaves the box
        ' checked unless the file says otherwise.
        CheckBox14.Checked = Trim(INIRead(spath2, projeto, "recarregar_filtro", "True", False, False))
        TextBox13.Text = INIRead(spath2, projeto, "query_filtro", "", False, False)
        TextBox15.Text = INIRead(spath2, projeto, "campo_filtro", "", False, False)
        TextBox14.Text = INIRead(spath2, projeto, "nome_filtro", "", False, False)
        CheckBox4.Checked = IIf(INIRead(spath2, projeto, "todos_filtro", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtro", "False", False, False), "False")
        CheckBox45.Checked = IIf(INIRead(spath2, projeto, "todos_filtron", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtron", "False", False, False), "False")
        CheckBox38.Checked = INIRead(spath2, projeto, "mostrar_todos_filtro", "False", False, False)
        CheckBox8.Checked = IIf(INIRead(spath2, projeto, "todos_final", "False", False, False) <> "", INIRead(spath2, projeto, "todos_final", "False", False, False), "False")

        ' Read from sPath, not spath2. The default here is passed as the Boolean False rather than
        ' the string "False".
        CheckBox16.Checked = INIRead(sPath, projeto, "filtrolivre", False, False, False)
        CheckBox15.Checked = Trim(INIRead(sPath, projeto, "sfiltro", "False", False, False))

        CheckBox39.Checked = INIRead(spath2, projeto, "mostrar_todos_filtroa", "False", False, False)
        CheckBox40.Checked = INIRead(spath2, projeto, "mostrar_todos_filtrob", "False", False, False)
        CheckBox41.Checked = INIRead(spath2, projeto, "mostrar_todos_filtroc", "False", False, False)
        CheckBox42.Checked = INIRead(spath2, projeto, "mostrar_todos_filtrod", "False", False, False)
        CheckBox43.Checked = INIRead(spath2, projeto, "mostrar_todos_filtroe", "False", False, False)
        CheckBox44.Checked = INIRead(spath2, projeto, "mostrar_todos_filtroh", "False", False, False)


        ' All sixteen connection combos are cleared first, so loading the form again does not
        ' stack duplicate items.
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

        ' Each filter slot has a pair of combos. The first of each pair gets the fixed "Conexão do
        ' Projeto" entry: 5, 16, 14, 12, 10, 8, 6 and 3.
        ComboBox5.Items.Add("Conexão do Projeto")
        ComboBox16.Items.Add("Conexão do Projeto")
        ComboBox14.Items.Add("Conexão do Projeto")
        ComboBox12.Items.Add("Conexão do Projeto")
        ComboBox10.Items.Add("Conexão do Projeto")
        ComboBox8.Items.Add("Conexão do Projeto")
        ComboBox6.Items.Add("Conexão do Projeto")
        ComboBox3.Items.Add("Conexão do Projeto")


        ' The other combo of each pair gets "Conexão do Projeto Web": 1, 15, 13, 11, 9, 7, 4 and
        ' 2.
        ComboBox1.Items.Add("Conexão do Projeto Web")
        ComboBox15.Items.Add("Conexão do Projeto Web")
        ComboBox13.Items.Add("Conexão do Projeto Web")
        ComboBox11.Items.Add("Conexão do Projeto Web")
        ComboBox9.Items.Add("Conexão do Projeto Web")
        ComboBox7.Items.Add("Conexão do Projeto Web")
        ComboBox4.Items.Add("Conexão do Projeto Web")
        ComboBox2.Items.Add("Conexão do Projeto Web")

        ' Read now but applied only after the scans below, so the combos already hold their items
        ' when their Text is set.
        Dim connstr As String = INIRead(spath2, projeto, "conexao_filtros", "", False, False)
        Dim connstr1 As String = INIRead(spath2, projeto, "conexao_filtros_web", "", False, False)

        ' Reads sPath line by line using the system default ANSI encoding. Each line containing
        ' "nome_stringODBC" marks a connection entry, and the name comes from the nearest line
        ' above it that contains "]".
        Dim lines() As String = System.IO.File.ReadAllLines(sPath, System.Text.Encoding.Default)
        For i As Integer = 0 To UBound(lines)
            If InStr(lines(i), "nome_stringODBC") > 0 Then
                Dim s As String = ""
                Dim p As Integer = 0
                ' Walks upward from the line just above the match. When the match is on the first
                ' line, the loop runs zero times, p stays 0, and nothing is added.
                For i1 As Integer = i - 1 To 0 Step -1
                    p = InStr(lines(i1), "]")
                    If p > 0 Then
                        s = lines(i1)
                        Exit For
                    End If
                Next
                If p > 0 Then
                    ' Takes the text between the first character and the first "]". For example,
                    ' "[Vendas]" gives p = 8 and Mid(s, 2, 6) = "Vendas". The first character is
                    ' skipped whatever it is.
                    Dim conn As String = Trim(Mid(s, 2, p - 2))
                    ' A name whose acha_idioma result trims to the fixed first entry is skipped,
                    ' so that entry is not listed twice. Names that appear in several sections are
                    ' added once per occurrence.
                    If Trim(acha_idioma(conn, Nothing, 0)) <> "Conexão do Projeto" Then
                        ' Names from sPath go to ComboBox1 and all eight non-web combos. The other
                        ' seven web combos get no scanned names.
                        ComboBox1.Items.Add(conn)
                        ComboBox5.Items.Add(conn)
                        ComboBox16.Items.Add(conn)
                        ComboBox12.Items.Add(conn)
                        ComboBox14.Items.Add(conn)
                        ComboBox10.Items.Add(conn)
                        ComboBox8.Items.Add(conn)
                        ComboBox6.Items.Add(conn)
                        ComboBox3.Items.Add(conn)
                    End If
                End If
            End If
        Next
        ' Same scan over spathg, but its names go only to the eight non-web combos. ComboBox1 is
        ' left out.
        Dim lines1() As String = System.IO.File.ReadAllLines(spathg, System.Text.Encoding.Default)
        For i As Integer = 0 To UBound(lines1)
            If InStr(lines1(i), "nome_stringODBC") > 0 Then
                Dim s As String = ""
                Dim p As Integer = 0
                For i1 As Integer = i - 1 To 0 Step -1
                    p = InStr(lines1(i1), "]")
                    If p > 0 Then
                        s = lines1(i1)
                        Exit For
                    End If
                Next
                If p > 0 Then
                    Dim conn As String = Trim(Mid(s, 2, p - 2))
                    If Trim(acha_idioma(conn, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox5.Items.Add(conn)
                        ComboBox16.Items.Add(conn)
                        ComboBox12.Items.Add(conn)
                        ComboBox14.Items.Add(conn)
                        ComboBox10.Items.Add(conn)
                        ComboBox8.Items.Add(conn)
                        ComboBox6.Items.Add(conn)
                        ComboBox3.Items.Add(conn)
                    End If
                End If
            End If
        Next
        ' Each saved selection is applied only when it is non-blank after Trim, so an empty key
        ' keeps whatever Text the combo already has. Text can hold a name that is not in the list.
        If Trim(connstr) <> "" Then
            ComboBox5.Text = connstr
        End If
        If Trim(connstr1) <> "" Then
            ComboBox1.Text = connstr1
        End If

        ' connstr is reused for each key. The suffix maps to a combo: none→3, a→6, b→8, c→10,
        ' d→12, e→14, h→16.
        connstr = INIRead(spath2, projeto, "conex_filtros", "", False, False)
        If Trim(connstr) <> "" Then
            ComboBox3.Text = connstr
        End If

        connstr = INIRead(spath2, projeto, "conex_filtrosa", "", False, False)
        If Trim(connstr) <> "" Then
            ComboBox6.Text = connstr
        End If

        connstr = INIRead(spath2, projeto, "conex_filtrosb", "", False, False)
        If Trim(connstr) <> "" Then
            ComboBox8.Text = connstr
        End If

        connstr = INIRead(spath2, projeto, "conex_filtrosc", "", False, False)
        If Trim(connstr) <> "" Then
            ComboBox10.Text = connstr
        End If

        connstr = INIRead(spath2, projeto, "conex_filtrosd", "", False, False)
        If Trim(connstr) <> "" Then
            ComboBox12.Text = connstr
        End If

        connstr = INIRead(spath2, projeto, "conex_filtrose", "", False, False)
        If Trim(connstr) <> "" Then
            ComboBox14.Text = connstr
        End If

        connstr = INIRead(spath2, projeto, "conex_filtrosh", "", False, False)
        If Trim(connstr) <> "" Then
            ComboBox16.Text = connstr
        End If

        ' Web keys follow the same pattern into the other combo of each pair: none→2, a→4, b→7,
        ' c→9, d→11, e→13, h→15.
        connstr1 = INIRead(spath2, projeto, "conex_filtros_web", "", False, False)
        If Trim(connstr1) <> "" Then
            ComboBox2.Text = connstr1
        End If

        connstr1 = INIRead(spath2, projeto, "conex_filtros_weba", "", False, False)
        If Trim(connstr1) <> "" Then
            ComboBox4.Text = connstr1
        End If

        connstr1 = INIRead(spath2, projeto, "conex_filtros_webb", "", False, False)
        If Trim(connstr1) <> "" Then
            ComboBox7.Text = connstr1
        End If

        connstr1 = INIRead(spath2, projeto, "conex_filtros_webc", "", False, False)
        If Trim(connstr1) <> "" Then
            ComboBox9.Text = connstr1
        End If

        connstr1 = INIRead(spath2, projeto, "conex_filtros_webd", "", False, False)
        If Trim(connstr1) <> "" Then
            ComboBox11.Text = connstr1
        End If

        connstr1 = INIRead(spath2, projeto, "conex_filtros_webe", "", False, False)
        If Trim(connstr1) <> "" Then
            ComboBox13.Text = connstr1
        End If

        connstr1 = INIRead(spath2, projeto, "conex_filtros_webh", "", False, False)
        If Trim(connstr1) <> "" Then
            ComboBox15.Text = connstr1
        End If

        ' The invisivel flags for slots none, a–e and h, converted directly from the stored
        ' string.
        CheckBox27.Checked = INIRead(spath2, projeto, "invisivelum", "False", False, False)
        CheckBox28.Checked = INIRead(spath2, projeto, "invisiveluma", "False", False, False)
        CheckBox29.Checked = INIRead(spath2, projeto, "invisivelumb", "False", False, False)
        CheckBox30.Checked = INIRead(spath2, projeto, "invisivelumc", "False", False, False)
        CheckBox31.Checked = INIRead(spath2, projeto, "invisivelumd", "False", False, False)
        CheckBox32.Checked = INIRead(spath2, projeto, "invisivelume", "False", False, False)
        CheckBox33.Checked = INIRead(spath2, projeto, "invisivelumh", "False", False, False)

        ' Size values are kept as raw text. Nothing here checks that they are numeric.
        TextBox10.Text = INIRead(spath2, projeto, "tam_filtro", "", False, False)
        TextBox11.Text = INIRead(spath2, projeto, "tam_filtro_a", "", False, False)
        TextBox12.Text = INIRead(spath2, projeto, "tam_filtro_b", "", False, False)
        TextBox16.Text = INIRead(spath2, projeto, "tam_filtro_c", "", False, False)

        TextBox24.Text = INIRead(spath2, projeto, "tam_filtro7", "", False, False)
        TextBox29.Text = INIRead(spath2, projeto, "tam_filtro8", "", False, False)


        ' Slot a loads its query, field, name and three flag boxes. Slots b, c and d below repeat
        ' the same layout with their own suffix.
        TextBox3.Text = INIRead(spath2, projeto, "query_filtroa", "", False, False)
        TextBox1.Text = INIRead(spath2, projeto, "campo_filtroa", "", False, False)
        TextBox2.Text = INIRead(spath2, projeto, "nome_filtroa", "", False, False)
        CheckBox1.Checked = IIf(INIRead(spath2, projeto, "todos_filtroa", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtroa", "False", False, False), "False")
        CheckBox46.Checked = IIf(INIRead(spath2, projeto, "todos_filtrona", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtrona", "False", False, False), "False")
        CheckBox9.Checked = IIf(INIRead(spath2, projeto, "todos_finala", "False", False, False) <> "", INIRead(spath2, projeto, "todos_finala", "False", False, False), "False")

        TextBox6.Text = INIRead(spath2, projeto, "query_filtrob", "", False, False)
        TextBox4.Text = INIRead(spath2, projeto, "campo_filtrob", "", False, False)
        TextBox5.Text = INIRead(spath2, projeto, "nome_filtrob", "", False, False)
        CheckBox2.Checked = IIf(INIRead(spath2, projeto, "todos_filtrob", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtrob", "False", False, False), "False")
        CheckBox47.Checked = IIf(INIRead(spath2, projeto, "todos_filtronb", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtronb", "False", False, False), "False")
        CheckBox10.Checked = IIf(INIRead(spath2, projeto, "todos_finalb", "False", False, False) <> "", INIRead(spath2, projeto, "todos_finalb", "False", False, False), "False")

        TextBox9.Text = INIRead(spath2, projeto, "query_filtroc", "", False, False)
        TextBox7.Text = INIRead(spath2, projeto, "campo_filtroc", "", False, False)
        TextBox8.Text = INIRead(spath2, projeto, "nome_filtroc", "", False, False)
        CheckBox3.Checked = IIf(INIRead(spath2, projeto, "todos_filtroc", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtroc", "False", False, False), "False")
        CheckBox48.Checked = IIf(INIRead(spath2, projeto, "todos_filtronc", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtronc", "False", False, False), "False")
        CheckBox11.Checked = IIf(INIRead(spath2, projeto, "todos_finalc", "False", False, False) <> "", INIRead(spath2, projeto, "todos_finalc", "False", False, False), "False")

        TextBox20.Text = INIRead(spath2, projeto, "query_filtrod", "", False, False)
        TextBox18.Text = INIRead(spath2, projeto, "campo_filtrod", "", False, False)
        TextBox19.Text = INIRead(spath2, projeto, "nome_filtrod", "", False, False)
        CheckBox6.Checked = IIf(INIRead(spath2, projeto, "todos_filtrod", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtrod", "False", False, False), "False")
        CheckBox49.Checked = IIf(INIRead(spath2, projeto, "todos_filtrond", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtrond", "False", False, False), "False")
        ' The size for slot d is read inside its group. The sizes for the other slots are read
        ' elsewhere in this handler.
        TextBox17.Text = INIRead(spath2, projeto, "tam_filtro_d", "", False, False)
        CheckBox12.Checked = IIf(INIRead(spath2, projeto, "todos_finald", "False", False, False) <> "", INIRead(spath2, projeto, "todos_finald", "False", False, False), "False")

        ' Only the field and name are read here for slots e and h. Their flags come at 308–317 and
        ' their queries at 318–324.
        TextBox22.Text = INIRead(spath2, projeto, "campo_filtroe", "", False, False)
        TextBox35.Text = INIRead(spath2, projeto, "campo_filtroh", "", False, False)

        TextBox23.Text = INIRead(spath2, projeto, "nome_filtroe", "", False, False)
        TextBox36.Text = INIRead(spath2, projeto, "nome_filtroh", "", False, False)

        ' The f and g suffixes appear only as field names in this handler. No query, name or flag
        ' is read for them.
        TextBox30.Text = INIRead(spath2, projeto, "campo_filtrof", "", False, False)
        TextBox31.Text = INIRead(spath2, projeto, "campo_filtrog", "", False, False)

        ' Slots i and j convert every flag directly, and each one's query fallback follows its
        ' read immediately.
        TextBox39.Text = INIRead(spath2, projeto, "nome_filtroi", "", False, False)
        TextBox38.Text = INIRead(spath2, projeto, "campo_filtroi", "", False, False)
        TextBox37.Text = INIRead(spath2, projeto, "tam_filtro_i", "", False, False)
        CheckBox22.Checked = INIRead(spath2, projeto, "todos_filtroi", "False", False, False)
        CheckBox18.Checked = INIRead(spath2, projeto, "todos_filtroni", "False", False, False)

        CheckBox21.Checked = INIRead(spath2, projeto, "invisivelumi", "False", False, False)
        CheckBox19.Checked = INIRead(spath2, projeto, "mostrar_todos_filtroi", "False", False, False)
        CheckBox20.Checked = INIRead(spath2, projeto, "todos_finali", "False", False, False)
        TextBox40.Text = INIRead(spath2, projeto, "query_filtroi", "", False, False)
        ' A query that is blank or whitespace is replaced by what lee returns for the slot's key.
        ' A query that is present is kept as is.
        If Trim(TextBox40.Text) = "" Then
            TextBox40.Text = lee("filtroi")
        End If

        TextBox43.Text = INIRead(spath2, projeto, "nome_filtroj", "", False, False)
        TextBox42.Text = INIRead(spath2, projeto, "campo_filtroj", "", False, False)
        TextBox41.Text = INIRead(spath2, projeto, "tam_filtro_j", "", False, False)
        CheckBox34.Checked = INIRead(spath2, projeto, "todos_filtroj", "False", False, False)
        CheckBox23.Checked = INIRead(spath2, projeto, "todos_filtronj", "False", False, False)

        CheckBox26.Checked = INIRead(spath2, projeto, "invisivelumj", "False", False, False)
        CheckBox24.Checked = INIRead(spath2, projeto, "mostrar_todos_filtroj", "False", False, False)
        CheckBox25.Checked = INIRead(spath2, projeto, "todos_finalj", "False", False, False)
        TextBox44.Text = INIRead(spath2, projeto, "query_filtroj", "", False, False)
        If Trim(TextBox44.Text) = "" Then
            TextBox44.Text = lee("filtroj")
        End If
        ' barras7 is read from the same section and converted directly to a check state.
        CheckBox17.Checked = INIRead(spath2, projeto, "barras7", "False", False, False)

        ' Blank-safe flags for slots e and h, using the same IIf fallback to "False" as the
        ' earlier slots.
        CheckBox7.Checked = IIf(INIRead(spath2, projeto, "todos_filtroe", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtroe", "False", False, False), "False")
        CheckBox50.Checked = IIf(INIRead(spath2, projeto, "todos_filtrone", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtrone", "False", False, False), "False")

        CheckBox37.Checked = IIf(INIRead(spath2, projeto, "todos_filtroh", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtroh", "False", False, False), "False")
        CheckBox51.Checked = IIf(INIRead(spath2, projeto, "todos_filtronh", "False", False, False) <> "", INIRead(spath2, projeto, "todos_filtronh", "False", False, False), "False")

        TextBox21.Text = INIRead(spath2, projeto, "tam_filtro_e", "", False, False)
        TextBox34.Text = INIRead(spath2, projeto, "tam_filtro_h", "", False, False)
        CheckBox13.Checked = IIf(INIRead(spath2, projeto, "todos_finale", "False", False, False) <> "", INIRead(spath2, projeto, "todos_finale", "False", False, False), "False")
        CheckBox36.Checked = IIf(INIRead(spath2, projeto, "todos_finalh", "False", False, False) <> "", INIRead(spath2, projeto, "todos_finalh", "False", False, False), "False")
        ' Slot e and h queries are read here, each followed by its own lee fallback.
        TextBox28.Text = INIRead(spath2, projeto, "query_filtroe", "", False, False)
        If Trim(TextBox28.Text) = "" Then
            TextBox28.Text = lee("filtroe")
        End If
        TextBox32.Text = INIRead(spath2, projeto, "query_filtroh", "", False, False)
        If Trim(TextBox32.Text) = "" Then
            TextBox32.Text = lee("filtroh")
        End If

        ' Fallbacks for slots d, base, a, b and c come after all their reads, since their query
        ' boxes were filled earlier. Each fallback touches only its own box, so the order among
        ' them does not matter.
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

        ' The default free-filter texts fall back to lee("filtro7") and lee("filtro8"). These
        ' match the sizes read into TextBox24 and TextBox29 from tam_filtro7 and tam_filtro8.
        TextBox27.Text = INIRead(spath2, projeto, "default_livre1", "", False, False)
        If Trim(TextBox27.Text) = "" Then
            TextBox27.Text = lee("filtro7")
        End If
        TextBox33.Text = INIRead(spath2, projeto, "default_livre2", "", False, False)
        If Trim(TextBox33.Text) = "" Then
            TextBox33.Text = lee("filtro8")
        End If

        ' The free-filter values have no fallback, so a missing key leaves the box empty.
        TextBox25.Text = INIRead(spath2, projeto, "filtrolivre1", "", False, False)
        TextBox26.Text = INIRead(spath2, projeto, "filtrolivre2", "", False, False)
    End Sub
End Class
