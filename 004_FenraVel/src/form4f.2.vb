' Fills a filter-settings form when it opens, from settings stored under the section named by
' projeto: most come from the path pconfig returns, and two come from sPath. Before stored
' connection choices are restored, sixteen combo boxes are rebuilt from fixed entries plus
' connection names found by scanning the files at sPath and spathg. Each filter has a query, a
' field, a name, a size and several flags. A blank query box is filled from lee with a matching
' key, so stored text always takes priority over that fallback.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports Sap.Data.SQLAnywhere
Imports FirebirdSql.Data.FirebirdClient
Imports System.DirectoryServices
Imports System.Text
Imports System.IO.Ports

Partial Public Class Form4f
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads and only pulls values into controls; nothing is written back
    ''' to any settings file here.
    ''' </summary>
    Private Sub Form4f_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Icon and caption are copied from form4_projeton, so this form matches that form's look
        ' at the moment it loads.
        Me.Icon = form4_projeton.Icon
        Me.Text = form4_projeton.Text

        manual_translate(Me, "filtroadicional")
        tutorial(MenuStrip1, "filtroadicional")
        idioma(Me, "filtroadicional")

        ' The same projeto value shown here is the section name for every INIRead below.
        Label2.Text = projeto
        Dim arq1 As String
        ' arq1 is the path used for nearly all reads; only the filtrolivre and sfiltro keys come
        ' from sPath instead.
        arq1 = pconfig()

        Dim valor1 As String = ""
        Dim valor2 As String = ""

        ' Only the exact text True, after trimming, checks the box. Any other value leaves the box
        ' in its designer state instead of clearing it.
        If Trim(INIRead(arq1, projeto, "habilitar_filtro", "")) = "True" Then
            CheckBox5.Checked = True
        End If
        If Trim(INIRead(arq1, projeto, "recarregar_filtro", "")) = "True" Then
            CheckBox14.Checked = True
        End If
        TextBox13.Text = INIRead(arq1, projeto, "query_filtro", "")
        TextBox15.Text = INIRead(arq1, projeto, "campo_filtro", "")
        TextBox14.Text = INIRead(arq1, projeto, "nome_filtro", "")
        ' VB's IIf evaluates both arguments, so the key is read twice. An empty result becomes
        ' "False", and the chosen string is then converted implicitly to Boolean, so a stored
        ' value must read as True or False.
        CheckBox4.Checked = IIf(INIRead(arq1, projeto, "todos_filtro", "False") <> "", INIRead(arq1, projeto, "todos_filtro", "False"), "False")
        CheckBox45.Checked = IIf(INIRead(arq1, projeto, "todos_filtron", "False") <> "", INIRead(arq1, projeto, "todos_filtron", "False"), "False")

        ' No IIf guard here: the text read for this key goes straight into the Boolean conversion,
        ' so it must be convertible.
        CheckBox38.Checked = INIRead(arq1, projeto, "mostrar_todos_filtro", "False")
        CheckBox8.Checked = IIf(INIRead(arq1, projeto, "todos_final", "False") <> "", INIRead(arq1, projeto, "todos_final", "False"), "False")

        ' The default here is the Boolean False rather than the string "False"; the result is
        ' still converted implicitly.
        CheckBox16.Checked = INIRead(sPath, projeto, "filtrolivre", False)
        ' The value is trimmed before conversion, so padding around True or False in sPath is
        ' tolerated.
        CheckBox15.Checked = Trim(INIRead(sPath, projeto, "sfiltro", "False"))

        ' These six flags follow the filters' suffix letters a, b, c, d, e and h, with no guard
        ' against empty text.
        CheckBox39.Checked = INIRead(arq1, projeto, "mostrar_todos_filtroa", "False")
        CheckBox40.Checked = INIRead(arq1, projeto, "mostrar_todos_filtrob", "False")
        CheckBox41.Checked = INIRead(arq1, projeto, "mostrar_todos_filtroc", "False")
        CheckBox42.Checked = INIRead(arq1, projeto, "mostrar_todos_filtrod", "False")
        CheckBox43.Checked = INIRead(arq1, projeto, "mostrar_todos_filtroe", "False")
        CheckBox44.Checked = INIRead(arq1, projeto, "mostrar_todos_filtroh", "False")

        ' All sixteen lists are cleared first, so the fixed entries and scanned names are not
        ' duplicated if the form loads again.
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

        ' Eight boxes (5, 16, 14, 12, 10, 8, 6, 3) start with the project connection as their
        ' first item.
        ComboBox5.Items.Add("Conexão do Projeto")
        ComboBox16.Items.Add("Conexão do Projeto")
        ComboBox14.Items.Add("Conexão do Projeto")
        ComboBox12.Items.Add("Conexão do Projeto")
        ComboBox10.Items.Add("Conexão do Projeto")
        ComboBox8.Items.Add("Conexão do Projeto")
        ComboBox6.Items.Add("Conexão do Projeto")
        ComboBox3.Items.Add("Conexão do Projeto")

        ' The other eight boxes (1, 15, 13, 11, 9, 7, 4, 2) start with the web entry. Of these,
        ' only ComboBox1 later receives scanned names.
        ComboBox1.Items.Add("Conexão do Projeto Web")
        ComboBox15.Items.Add("Conexão do Projeto Web")
        ComboBox13.Items.Add("Conexão do Projeto Web")
        ComboBox11.Items.Add("Conexão do Projeto Web")
        ComboBox9.Items.Add("Conexão do Projeto Web")
        ComboBox7.Items.Add("Conexão do Projeto Web")
        ComboBox4.Items.Add("Conexão do Projeto Web")
        ComboBox2.Items.Add("Conexão do Projeto Web")

        ' These two values are held until the lists are full, then applied to ComboBox5 and
        ' ComboBox1.
        valor1 = INIRead(arq1, projeto, "conexao_filtros", "")
        valor2 = INIRead(arq1, projeto, "conexao_filtros_web", "")

        ' Reads the whole file with the system default encoding. A missing file makes ReadAllLines
        ' throw, and every field below stays unfilled.
        Dim slines() As String = IO.File.ReadAllLines(sPath, System.Text.Encoding.Default)
        ' Lines are scanned from the first to the last. A match is any line that
        ' contains "nome_stringODBC" anywhere.
        For i = 0 To UBound(slines)
            If InStr(slines(i), "nome_stringODBC") > 0 Then
                Dim linha_atual As String = ""
                Dim posf As Integer = 0
                ' Walks upward to the nearest earlier line containing "]", which is taken as the
                ' section header that owns the matched line.
                For j = i - 1 To 0 Step -1
                    posf = InStr(slines(j), "]")
                    If posf > 0 Then
                        linha_atual = slines(j)
                        Exit For
                    End If
                Next
                ' If no earlier line holds "]", posf ends at zero and the match adds nothing. This
                ' is also true for a match on the first line, where the loop does not run.
                If posf > 0 Then
                    ' The header is assumed to start with "[" at column 1. For "[Vendas]", posf is
                    ' 8, and Mid(linha, 2, 6) yields "Vendas".
                    Dim nome_conex As String = Trim(Mid(linha_atual, 2, posf - 2))
                    ' Names that acha_idioma turns into "Conexão do Projeto" are skipped, because
                    ' that entry is already present as a fixed item. Each other match adds its
                    ' name again, so two matching lines in one section give duplicate items.
                    If Trim(acha_idioma(nome_conex)) <> "Conexão do Projeto" Then
                        ' Names from sPath go into ComboBox1 as well as the eight
                        ' project-connection boxes.
                        ComboBox1.Items.Add(nome_conex)
                        ComboBox5.Items.Add(nome_conex)
                        ComboBox16.Items.Add(nome_conex)
                        ComboBox12.Items.Add(nome_conex)
                        ComboBox14.Items.Add(nome_conex)
                        ComboBox10.Items.Add(nome_conex)
                        ComboBox8.Items.Add(nome_conex)
                        ComboBox6.Items.Add(nome_conex)
                        ComboBox3.Items.Add(nome_conex)
                    End If
                End If
            End If
        Next

        ' Same scan over spathg. Its names reach only the eight project-connection boxes, not
        ' ComboBox1.
        Dim slinesg() As String = IO.File.ReadAllLines(spathg, System.Text.Encoding.Default)
        For i = 0 To UBound(slinesg)
            If InStr(slinesg(i), "nome_stringODBC") > 0 Then
                Dim linha_atual As String = ""
                Dim posf As Integer = 0
                For j = i - 1 To 0 Step -1
                    posf = InStr(slinesg(j), "]")
                    If posf > 0 Then
                        linha_atual = slinesg(j)
                        Exit For
                    End If
                Next
                If posf > 0 Then
                    Dim nome_conex As String = Trim(Mid(linha_atual, 2, posf - 2))
                    If Trim(acha_idioma(nome_conex)) <> "Conexão do Projeto" Then
                        ComboBox5.Items.Add(nome_conex)
                        ComboBox16.Items.Add(nome_conex)
                        ComboBox12.Items.Add(nome_conex)
                        ComboBox14.Items.Add(nome_conex)
                        ComboBox10.Items.Add(nome_conex)
                        ComboBox8.Items.Add(nome_conex)
                        ComboBox6.Items.Add(nome_conex)
                        ComboBox3.Items.Add(nome_conex)
                    End If
                End If
            End If
        Next

        ' Selections are applied only after both scans, so a stored name can match an item already
        ' in the list. Blank values leave the box unchanged.
        If Trim(valor1) <> "" Then
            ComboBox5.Text = valor1
        End If
        If Trim(valor2) <> "" Then
            ComboBox1.Text = valor2
        End If

        ' Each suffix key maps to one non-web box: plain to 3, a to 6, b to 8, c to 10, d to 12, e
        ' to 14 and h to 16.
        valor1 = INIRead(arq1, projeto, "conex_filtros", "")
        If Trim(valor1) <> "" Then
            ComboBox3.Text = valor1
        End If

        valor1 = INIRead(arq1, projeto, "conex_filtrosa", "")
        If Trim(valor1) <> "" Then
            ComboBox6.Text = valor1
        End If
        valor1 = INIRead(arq1, projeto, "conex_filtrosb", "")
        If Trim(valor1) <> "" Then
            ComboBox8.Text = valor1
        End If
        valor1 = INIRead(arq1, projeto, "conex_filtrosc", "")
        If Trim(valor1) <> "" Then
            ComboBox10.Text = valor1
        End If
        valor1 = INIRead(arq1, projeto, "conex_filtrosd", "")
        If Trim(valor1) <> "" Then
            ComboBox12.Text = valor1
        End If
        valor1 = INIRead(arq1, projeto, "conex_filtrose", "")
        If Trim(valor1) <> "" Then
            ComboBox14.Text = valor1
        End If
        valor1 = INIRead(arq1, projeto, "conex_filtrosh", "")
        If Trim(valor1) <> "" Then
            ComboBox16.Text = valor1
        End If

        ' Web keys map as follows: plain to 2, a to 4, b to 7, c to 9, d to 11, e to 13 and h to
        ' 15. valor2 is reused for each read.
        valor2 = INIRead(arq1, projeto, "conex_filtros_web", "")
        If Trim(valor2) <> "" Then
            ComboBox2.Text = valor2
        End If
        valor2 = INIRead(arq1, projeto, "conex_filtros_weba", "")
        If Trim(valor2) <> "" Then
            ComboBox4.Text = valor2
        End If
        valor2 = INIRead(arq1, projeto, "conex_filtros_webb", "")
        If Trim(valor2) <> "" Then
            ComboBox7.Text = valor2
        End If
        valor2 = INIRead(arq1, projeto, "conex_filtros_webc", "")
        If Trim(valor2) <> "" Then
            ComboBox9.Text = valor2
        End If
        valor2 = INIRead(arq1, projeto, "conex_filtros_webd", "")
        If Trim(valor2) <> "" Then
            ComboBox11.Text = valor2
        End If
        valor2 = INIRead(arq1, projeto, "conex_filtros_webe", "")
        If Trim(valor2) <> "" Then
            ComboBox13.Text = valor2
        End If
        valor2 = INIRead(arq1, projeto, "conex_filtros_webh", "")
        If Trim(valor2) <> "" Then
            ComboBox15.Text = valor2
        End If
        ' These Invisible flags for the seven filters are converted from stored text without an
        ' empty-value guard.
        CheckBox27.Checked = INIRead(arq1, projeto, "invisivelum", "False")
        CheckBox28.Checked = INIRead(arq1, projeto, "invisiveluma", "False")
        CheckBox29.Checked = INIRead(arq1, projeto, "invisivelumb", "False")
        CheckBox30.Checked = INIRead(arq1, projeto, "invisivelumc", "False")
        CheckBox31.Checked = INIRead(arq1, projeto, "invisivelumd", "False")
        CheckBox32.Checked = INIRead(arq1, projeto, "invisivelume", "False")
        CheckBox33.Checked = INIRead(arq1, projeto, "invisivelumh", "False")
        ' Size fields are read as raw text; no numeric check is made here.
        TextBox10.Text = INIRead(arq1, projeto, "tam_filtro", "")
        TextBox11.Text = INIRead(arq1, projeto, "tam_filtro_a", "")
        TextBox12.Text = INIRead(arq1, projeto, "tam_filtro_b", "")
        TextBox16.Text = INIRead(arq1, projeto, "tam_filtro_c", "")
        TextBox24.Text = INIRead(arq1, projeto, "tam_filtro7", "")
        TextBox29.Text = INIRead(arq1, projeto, "tam_filtro8", "")

        ' Filter a uses the same key pattern as the unsuffixed filter: query, field, name, then
        ' guarded flags.
        TextBox3.Text = INIRead(arq1, projeto, "query_filtroa", "")
        TextBox1.Text = INIRead(arq1, projeto, "campo_filtroa", "")
        TextBox2.Text = INIRead(arq1, projeto, "nome_filtroa", "")
        CheckBox1.Checked = IIf(INIRead(arq1, projeto, "todos_filtroa", "False") <> "", INIRead(arq1, projeto, "todos_filtroa", "False"), "False")
        CheckBox46.Checked = IIf(INIRead(arq1, projeto, "todos_filtrona", "False") <> "", INIRead(arq1, projeto, "todos_filtrona", "False"), "False")
        CheckBox9.Checked = IIf(INIRead(arq1, projeto, "todos_finala", "False") <> "", INIRead(arq1, projeto, "todos_finala", "False"), "False")

        TextBox6.Text = INIRead(arq1, projeto, "query_filtrob", "")
        TextBox4.Text = INIRead(arq1, projeto, "campo_filtrob", "")
        TextBox5.Text = INIRead(arq1, projeto, "nome_filtrob", "")
        CheckBox2.Checked = IIf(INIRead(arq1, projeto, "todos_filtrob", "False") <> "", INIRead(arq1, projeto, "todos_filtrob", "False"), "False")
        CheckBox47.Checked = IIf(INIRead(arq1, projeto, "todos_filtronb", "False") <> "", INIRead(arq1, projeto, "todos_filtronb", "False"), "False")
        CheckBox10.Checked = IIf(INIRead(arq1, projeto, "todos_finalb", "False") <> "", INIRead(arq1, projeto, "todos_finalb", "False"), "False")

        TextBox9.Text = INIRead(arq1, projeto, "query_filtroc", "")
        TextBox7.Text = INIRead(arq1, projeto, "campo_filtroc", "")
        TextBox8.Text = INIRead(arq1, projeto, "nome_filtroc", "")
        CheckBox3.Checked = IIf(INIRead(arq1, projeto, "todos_filtroc", "False") <> "", INIRead(arq1, projeto, "todos_filtroc", "False"), "False")
        CheckBox48.Checked = IIf(INIRead(arq1, projeto, "todos_filtronc", "False") <> "", INIRead(arq1, projeto, "todos_filtronc", "False"), "False")
        CheckBox11.Checked = IIf(INIRead(arq1, projeto, "todos_finalc", "False") <> "", INIRead(arq1, projeto, "todos_finalc", "False"), "False")

        TextBox20.Text = INIRead(arq1, projeto, "query_filtrod", "")
        TextBox18.Text = INIRead(arq1, projeto, "campo_filtrod", "")
        TextBox19.Text = INIRead(arq1, projeto, "nome_filtrod", "")
        CheckBox6.Checked = IIf(INIRead(arq1, projeto, "todos_filtrod", "False") <> "", INIRead(arq1, projeto, "todos_filtrod", "False"), "False")
        CheckBox49.Checked = IIf(INIRead(arq1, projeto, "todos_filtrond", "False") <> "", INIRead(arq1, projeto, "todos_filtrond", "False"), "False")
        ' The size for filter d is read among its other fields rather than with the sizes above.
        TextBox17.Text = INIRead(arq1, projeto, "tam_filtro_d", "")
        CheckBox12.Checked = IIf(INIRead(arq1, projeto, "todos_finald", "False") <> "", INIRead(arq1, projeto, "todos_finald", "False"), "False")


        ' Filters f and g get only a field box here; no query, name or flags are read for them.
        TextBox22.Text = INIRead(arq1, projeto, "campo_filtroe", "")
        TextBox35.Text = INIRead(arq1, projeto, "campo_filtroh", "")
        TextBox23.Text = INIRead(arq1, projeto, "nome_filtroe", "")
        TextBox36.Text = INIRead(arq1, projeto, "nome_filtroh", "")
        TextBox30.Text = INIRead(arq1, projeto, "campo_filtrof", "")
        TextBox31.Text = INIRead(arq1, projeto, "campo_filtrog", "")

        TextBox39.Text = INIRead(arq1, projeto, "nome_filtroi", "")
        TextBox38.Text = INIRead(arq1, projeto, "campo_filtroi", "")
        TextBox37.Text = INIRead(arq1, projeto, "tam_filtro_i", "")

        ' Flags for filters i and j go straight into the Boolean conversion without the IIf guard.
        CheckBox22.Checked = INIRead(arq1, projeto, "todos_filtroi", "False")
        CheckBox18.Checked = INIRead(arq1, projeto, "todos_filtroni", "False")
        CheckBox21.Checked = INIRead(arq1, projeto, "invisivelumi", "False")
        CheckBox19.Checked = INIRead(arq1, projeto, "mostrar_todos_filtroi", "False")
        CheckBox20.Checked = INIRead(arq1, projeto, "todos_finali", "False")

        TextBox40.Text = INIRead(arq1, projeto, "query_filtroi", "")
        ' A blank or whitespace-only stored query falls back to lee("filtroi"). The same pattern
        ' is used for j, e and h below.
        If Trim(TextBox40.Text) = "" Then
            TextBox40.Text = lee("filtroi")
        End If

        TextBox43.Text = INIRead(arq1, projeto, "nome_filtroj", "")
        TextBox42.Text = INIRead(arq1, projeto, "campo_filtroj", "")
        TextBox41.Text = INIRead(arq1, projeto, "tam_filtro_j", "")

        CheckBox34.Checked = INIRead(arq1, projeto, "todos_filtroj", "False")
        CheckBox23.Checked = INIRead(arq1, projeto, "todos_filtronj", "False")
        CheckBox26.Checked = INIRead(arq1, projeto, "invisivelumj", "False")
        CheckBox24.Checked = INIRead(arq1, projeto, "mostrar_todos_filtroj", "False")
        CheckBox25.Checked = INIRead(arq1, projeto, "todos_finalj", "False")

        TextBox44.Text = INIRead(arq1, projeto, "query_filtroj", "")
        If Trim(TextBox44.Text) = "" Then
            TextBox44.Text = lee("filtroj")
        End If

        ' barras7 is a single flag read from the same section.
        CheckBox17.Checked = INIRead(arq1, projeto, "barras7", "False")

        ' Guarded flags for filters e and h follow the same IIf pattern used for the first
        ' filters.
        CheckBox7.Checked = IIf(INIRead(arq1, projeto, "todos_filtroe", "False") <> "", INIRead(arq1, projeto, "todos_filtroe", "False"), "False")
        CheckBox50.Checked = IIf(INIRead(arq1, projeto, "todos_filtrone", "False") <> "", INIRead(arq1, projeto, "todos_filtrone", "False"), "False")
        CheckBox37.Checked = IIf(INIRead(arq1, projeto, "todos_filtroh", "False") <> "", INIRead(arq1, projeto, "todos_filtroh", "False"), "False")
        CheckBox51.Checked = IIf(INIRead(arq1, projeto, "todos_filtronh", "False") <> "", INIRead(arq1, projeto, "todos_filtronh", "False"), "False")

        TextBox21.Text = INIRead(arq1, projeto, "tam_filtro_e", "")
        TextBox34.Text = INIRead(arq1, projeto, "tam_filtro_h", "")

        CheckBox13.Checked = IIf(INIRead(arq1, projeto, "todos_finale", "False") <> "", INIRead(arq1, projeto, "todos_finale", "False"), "False")
        CheckBox36.Checked = IIf(INIRead(arq1, projeto, "todos_finalh", "False") <> "", INIRead(arq1, projeto, "todos_finalh", "False"), "False")

        TextBox28.Text = INIRead(arq1, projeto, "query_filtroe", "")
        If Trim(TextBox28.Text) = "" Then
            TextBox28.Text = lee("filtroe")
        End If

        TextBox32.Text = INIRead(arq1, projeto, "query_filtroh", "")
        If Trim(TextBox32.Text) = "" Then
            TextBox32.Text = lee("filtroh")
        End If

        ' These fallbacks for queries read earlier run last, so lee is consulted only when the
        ' stored text, trimmed, is empty.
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

        ' The two free-filter defaults fall back to lee keys filtro7 and filtro8 when they are
        ' blank.
        TextBox27.Text = INIRead(arq1, projeto, "default_livre1", "")
        If Trim(TextBox27.Text) = "" Then
            TextBox27.Text = lee("filtro7")
        End If

        TextBox33.Text = INIRead(arq1, projeto, "default_livre2", "")
        If Trim(TextBox33.Text) = "" Then
            TextBox33.Text = lee("filtro8")
        End If

        ' The free-filter texts have no fallback and may stay empty.
        TextBox25.Text = INIRead(arq1, projeto, "filtrolivre1", "")
        TextBox26.Text = INIRead(arq1, projeto, "filtrolivre2", "")
    End Sub
End Class
