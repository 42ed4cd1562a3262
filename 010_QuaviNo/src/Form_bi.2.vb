' Fills the Form_bi settings window for the item named by vgauge, using the layout folder of a tab
' page. The Load handler first picks the TabpageN folder and builds the layout.ini path into
' vPath, then fills the colour and font lists so that saved names can appear in them. It copies
' many keys of the vgauge section into text boxes, combo boxes and check boxes, and reads query
' text either from the key itself or from a .memo or .qmemo file next to layout.ini. It ends by
' filling GridView1 from vgauge_dimension.ini and GridView2 from vgauge_formula.ini. The shared
' fields vPath, vgauge, pastaprojeto and pasta are read throughout, so vPath must be set before
' the first INIRead.
Imports DevExpress.XtraBars
Imports System.Drawing.Drawing2D
Imports DevExpress.Utils
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports DevExpress.Data.Linq
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid.Data
Imports System.IO
Imports DevExpress.XtraPivotGrid.Localization
Imports DevExpress.XtraPivotGrid.Customization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonStates
Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: pick the folder, set vPath, fill the lists, load the controls inside
    ''' one Try, then rebuild both grids outside it. An error inside the Try is shown to the user.
    ''' An error while reading the grid files is not caught by this handler.
    ''' </summary>
    Private Sub Form_bi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' pivot1 is taken from form1.gaugexbc; no other line of this handler reads it.
        pivot1 = form1.gaugexbc
        Dim vmsg, nlayout As String
        ' The default folder is Tabpage plus the 1-based index of form1's selected tab, so index 0
        ' gives Tabpage1. Trim turns the number into text.
        nlayout = "Tabpage" + Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim i As Integer

            ' acha_tabn receives the caption of tabp, and a positive result replaces the default
            ' folder, e.g. 3 gives Tabpage3. Zero, a negative result, or a result that cannot
            ' become an Integer leaves the default, because the empty Catch swallows the
            ' conversion error.
            i = Trim(acha_tabn(tabp.Text))
            If i > 0 Then
                nlayout = "Tabpage" + Trim(i)
            End If

        Catch ex As Exception

        End Try
        manual_translate(Me, "bi")
        tutorial(Me.MenuStrip1, "bi")
        idioma(Me, "bi")
        ' Every INIRead below reads this path and uses vgauge as its section.
        vPath = pastaprojeto + "\" + pasta + "\ini\" + nlayout + "\layout.ini"
        Me.Text = form1.Text
        Me.Icon = form1.Icon
        TextBox1.ContextMenuStrip = Me.ContextMenuStrip1
        ' One Try covers list filling and all control loading. The first exception skips every
        ' read after it and shows its message, and then the handler goes on to the grids.
        Try
            Dim colors() As String
            Dim ff() As FontFamily
            Dim font1 As FontFamily
            Dim color1 As String
            ' Only campoletra is cleared, and it gets an extra first entry before the colour names
            ' that the other colour combos do not have.
            campoletra.Items.Clear()
            campoletra.Items.Add("Nenhuma")
            ' Each KnownColor name goes into nine colour combos. The lists are filled before their
            ' Text is set from the INI, so a saved colour name can match an item.
            colors = [Enum].GetNames(GetType(KnownColor))
            For Each color1 In colors
                ComboBox5.Items.Add(color1)
                ComboBox4.Items.Add(color1)
                ComboBox9.Items.Add(color1)
                ComboBox6.Items.Add(color1)
                ComboBox12.Items.Add(color1)
                ComboBox10.Items.Add(color1)
                campoletra.Items.Add(color1)

                ComboBox15.Items.Add(color1)
                ComboBox13.Items.Add(color1)
            Next
            ' The names of the installed font families fill the four font-name combos, which are
            ' used for cells, headers, field headers and value headers.
            ff = FontFamily.Families
            For Each font1 In ff
                ComboBox7.Items.Add(font1.Name)
                ComboBox8.Items.Add(font1.Name)
                ComboBox11.Items.Add(font1.Name)
                ComboBox14.Items.Add(font1.Name)
            Next

            ' The fourth argument of INIRead is the default used when the key is missing. Text
            ' controls take the stored string as it is.
            ComboBox5.Text = INIRead(vPath, vgauge, "fontefore_cell", "", False, False)
            ComboBox4.Text = INIRead(vPath, vgauge, "fonteback_cell", "", False, False)
            ComboBox7.Text = INIRead(vPath, vgauge, "fontename_cell", "", False, False)
            ComboBox9.Text = INIRead(vPath, vgauge, "fontefore_header", "", False, False)
            ComboBox6.Text = INIRead(vPath, vgauge, "fonteback_header", "", False, False)
            ComboBox8.Text = INIRead(vPath, vgauge, "fontename_header", "", False, False)
            TextBox2.Text = INIRead(vPath, vgauge, "bimestre", "", False, False)
            TextBox8.Text = INIRead(vPath, vgauge, "trimestre", "", False, False)
            TextBox4.Text = INIRead(vPath, vgauge, "quadrimestre", "", False, False)
            TextBox7.Text = INIRead(vPath, vgauge, "semestre", "", False, False)
            ComboBox12.Text = INIRead(vPath, vgauge, "fontefore_fieldheader", "", False, False)
            ComboBox10.Text = INIRead(vPath, vgauge, "fonteback_fieldheader", "", False, False)
            ComboBox11.Text = INIRead(vPath, vgauge, "fontename_fieldheader", "", False, False)
            ComboBox15.Text = INIRead(vPath, vgauge, "fontefore_valueheader", "", False, False)
            ComboBox13.Text = INIRead(vPath, vgauge, "fonteback_valueheader", "", False, False)
            ComboBox14.Text = INIRead(vPath, vgauge, "fontename_valueheader", "", False, False)
            ' Check boxes take the stored string converted to Boolean, so "True" or "False" is
            ' expected. Any other text throws and ends the outer Try.
            CheckBox44.Checked = INIRead(vPath, vgauge, "checkbox44", "False", False, False)
            CheckBox45.Checked = INIRead(vPath, vgauge, "checkbox45", "False", False, False)
            CheckBox46.Checked = INIRead(vPath, vgauge, "checkbox46", "False", False, False)
            CheckBox47.Checked = INIRead(vPath, vgauge, "checkbox47", "False", False, False)
            CheckBox48.Checked = INIRead(vPath, vgauge, "checkbox48", "False", False, False)
            CheckBox49.Checked = INIRead(vPath, vgauge, "checkbox49", "False", False, False)
            CheckBox50.Checked = INIRead(vPath, vgauge, "checkbox50", "False", False, False)
            CheckBox51.Checked = INIRead(vPath, vgauge, "checkbox51", "False", False, False)
            CheckBox52.Checked = INIRead(vPath, vgauge, "checkbox52", "False", False, False)
            CheckBox53.Checked = INIRead(vPath, vgauge, "checkbox53", "False", False, False)
            CheckBox54.Checked = INIRead(vPath, vgauge, "checkbox54", "False", False, False)
            CheckBox14.Checked = INIRead(vPath, vgauge, "fontebold_totais", "False", False, False)
            CheckBox8.Checked = INIRead(vPath, vgauge, "fontebold_valueheader", "False", False, False)
            CheckBox11.Checked = INIRead(vPath, vgauge, "fontecenter_valueheader", "False", False, False)

            CheckBox26.Checked = INIRead(vPath, vgauge, "fieldslist", "False", False, False)
            CheckBox28.Checked = INIRead(vPath, vgauge, "fieldslistfora", "False", False, False)
            CheckBox43.Checked = INIRead(vPath, vgauge, "deventos", "False", False, False)
            CheckBox29.Checked = INIRead(vPath, vgauge, "passar_param1", "False", False, False)
            CheckBox34.Checked = INIRead(vPath, vgauge, "usesum", "False", False, False)
            CheckBox30.Checked = INIRead(vPath, vgauge, "passar_param2", "False", False, False)
            CheckBox31.Checked = INIRead(vPath, vgauge, "passar_param3", "False", False, False)
            CheckBox32.Checked = INIRead(vPath, vgauge, "passar_param4", "False", False, False)
            ' Font sizes have their own empty Catch. A failure while setting one tbcfonte box
            ' skips the remaining size lines, but loading of the other settings continues.
            Try
                tbcfonte.Text = INIRead(vPath, vgauge, "fontesize_cell", "", False, False)
                tbcfonte1.Text = INIRead(vPath, vgauge, "fontesize_header", "", False, False)
                tbcfonte2.Text = INIRead(vPath, vgauge, "fontesize_fieldheader", "", False, False)
                tbcfonte3.Text = INIRead(vPath, vgauge, "fontesize_valueheader", "", False, False)


            Catch ex As Exception

            End Try
            label4.Text = vgauge

            ' label56 always shows the folder built from the selected tab index, even when
            ' acha_tabn chose a different folder for nlayout.
            label56.Text = "Tabpage" + Trim(form1.TabControl1.SelectedTabPageIndex + 1)
            ' The value key holds either the query text itself or a marker. Both it and the chosen
            ' folder name are passed to grava_log under vGauge.
            vmsg = INIRead(vPath, vgauge, "value", "", False, False)
            grava_log(vGauge, vmsg, "", "")
            grava_log(vGauge, nlayout, "", "")

            ' A value containing "_memo" in any letter case means the text is kept in vgauge.memo
            ' in the same folder. Each line is added with a leading space and a CRLF, so lines "a"
            ' and "b" become " a" CRLF " b" CRLF. A missing file throws and ends the outer Try.
            If InStr(LCase(vmsg), "_memo") > 0 Then

                Dim fqname, linha As String
                fqname = pastaprojeto + "\" + pasta + "\ini\" + nlayout + "\" + vgauge + ".memo"
                grava_log(vGauge, fqname, "", "")
                Dim vfile As New StreamReader(fqname, System.Text.Encoding.Default)
                TextBox1.Text = ""
                While vfile.Peek <> -1
                    linha = vfile.ReadLine()
                    TextBox1.Text = TextBox1.Text + " " + linha + vbCrLf
                End While
                vfile.Close()

            Else
                ' An empty value leaves TextBox1 with its design-time text.
                If vmsg <> "" Then
                    TextBox1.Text = vmsg
                End If

            End If

            vmsg = INIRead(vPath, vgauge, "qdic", "", False, False)
            ' qdic works the same way with a .qmemo file, except that lines are joined with a
            ' leading space and no line breaks, so MemoEdit1 receives a single line.
            If InStr(LCase(vmsg), "_qmemo") > 0 Then
                Dim fqname, linha As String
                fqname = pastaprojeto + "\" + pasta + "\ini\" + nlayout + "\" + vgauge + ".qmemo"
                Dim vfile As New StreamReader(fqname, System.Text.Encoding.Default)
                MemoEdit1.Text = ""
                While vfile.Peek <> -1
                    linha = vfile.ReadLine()
                    MemoEdit1.Text = MemoEdit1.Text + " " + linha
                End While
                vfile.Close()

            Else
                If vmsg <> "" Then
                    MemoEdit1.Text = vmsg
                End If
            End If
            ' Val keeps only the leading number, so "250px" gives 250 and "abc" gives 0. A missing
            ' height falls back to 200, and a missing width falls back to 400 further down.
            vmsg = INIRead(vPath, vgauge, "height", "", False, False)
            If vmsg <> "" Then
                TextBox10.Text = Val(vmsg)
            Else
                TextBox10.Text = 200
            End If

            TextBox5.Text = INIRead(vPath, vgauge, "vleft", "", False, False)
            TextBox6.Text = INIRead(vPath, vgauge, "vtop", "", False, False)
            ComboBox2.Text = INIRead(vPath, vgauge, "borda", "", False, False)


            ComboBox16.Text = INIRead(vPath, vgauge, "frank", "", False, False)

            TextBox13.Text = INIRead(vPath, vgauge, "topn", "", False, False)
            TextBox19.Text = INIRead(vPath, vgauge, "nomecont", "", False, False)
            TextBox20.Text = INIRead(vPath, vgauge, "nomeqtd", "", False, False)
            TextBox14.Text = INIRead(vPath, vgauge, "passar", "", False, False)
            TextBox15.Text = INIRead(vPath, vgauge, "passar_caminho", "", False, False)
            ' lfcus and afcus default to "200" when the key is absent.
            TextBox16.Text = INIRead(vPath, vgauge, "lfcus", "200", False, False)
            TextBox17.Text = INIRead(vPath, vgauge, "afcus", "200", False, False)
            CheckBox17.Checked = INIRead(vPath, vgauge, "franko", "False", False, False)
            CheckBox27.Checked = INIRead(vPath, vgauge, "topoutros", "False", False, False)
            ComboBox3.Text = INIRead(vPath, vgauge, "estilo", "", False, False)


            ComboBox17.Text = INIRead(vPath, vgauge, "tipoconex", "", False, False)

            vmsg = INIRead(vPath, vgauge, "width", "", False, False)
            If vmsg <> "" Then
                TextBox9.Text = Val(vmsg)
            Else
                TextBox9.Text = 400
            End If
            TextBox18.Text = INIRead(vPath, vgauge, "id", "", False, False)
            TextBox3.Text = INIRead(vPath, vgauge, "conexao", "", False, False)
            ' carrega runs after the connection and id fields are filled and before the two
            ' datasource combos receive their saved text.
            carrega()
            ComboBox18.Text = INIRead(vPath, vgauge, "datasource", "", False, False)
            ComboBox21.Text = INIRead(vPath, vgauge, "datasource2", "", False, False)

            ' Once a datasource is named, the query text box is locked. A name made only of spaces
            ' counts as empty.
            If Trim(ComboBox18.Text) <> "" Then
                TextBox1.Enabled = False
            Else
                TextBox1.Enabled = True
            End If
            ' vcheia is checked by any stored value other than "nao". The keys mtotais, mtotaisl,
            ' cabecalhos, otimizar, nsalvarcenario, salvarfiltros and resume check their boxes
            ' only when the value equals "sim". otimizar and resume default to "sim", so they
            ' start checked when the key is absent.
            If INIRead(vPath, vgauge, "vcheia", "nao", False, False) = "nao" Then
                vcheia.Checked = False
            Else
                vcheia.Checked = True
            End If
            If INIRead(vPath, vgauge, "mtotais", "nao", False, False) <> "sim" Then
                mtotais.Checked = False
            Else
                mtotais.Checked = True
            End If
            If INIRead(vPath, vgauge, "mtotaisl", "nao", False, False) <> "sim" Then
                CheckBox7.Checked = False
            Else
                CheckBox7.Checked = True
            End If
            If INIRead(vPath, vgauge, "cabecalhos", "nao", False, False) <> "sim" Then
                CheckBox5.Checked = False
            Else
                CheckBox5.Checked = True
            End If
            ' Trim removes spaces around "True" or "False" before the Boolean conversion. Other
            ' text still throws.
            CheckBox6.Checked = Trim(INIRead(vPath, vgauge, "bloquear", "False", False, False))
            CheckBox13.Checked = Trim(INIRead(vPath, vgauge, "naoordenar", "False", False, False))

            If INIRead(vPath, vgauge, "otimizar", "sim", False, False) <> "sim" Then
                CheckBox1.Checked = False
            Else
                CheckBox1.Checked = True
            End If
            If INIRead(vPath, vgauge, "nsalvarcenario", "", False, False) <> "sim" Then
                CheckBox4.Checked = False
            Else
                CheckBox4.Checked = True
            End If
            ' salvarfiltros is read through INIRead with only path, section and key.
            If INIRead(vPath, vgauge, "salvarfiltros") <> "sim" Then
                CheckBox2.Checked = False
            Else
                CheckBox2.Checked = True
            End If
            CheckBox9.Checked = Trim(INIRead(vPath, vgauge, "sordenar", "False", False, False))
            CheckBox10.Checked = Trim(INIRead(vPath, vgauge, "negative", "False", False, False))
            CheckBox15.Checked = Trim(INIRead(vPath, vgauge, "otimizardt", "False", False, False))
            CheckBox35.Checked = Trim(INIRead(vPath, vgauge, "logincenario", "False", False, False))
            CheckBox24.Checked = Trim(INIRead(vPath, vgauge, "admexcluir", "False", False, False))
            CheckBox25.Checked = Trim(INIRead(vPath, vgauge, "salvarpadrao", "False", False, False))
            CheckBox26.Checked = Trim(INIRead(vPath, vgauge, "fieldslist", "False", False, False))
            CheckBox28.Checked = Trim(INIRead(vPath, vgauge, "fieldslistfora", "False", False, False))
            CheckBox43.Checked = Trim(INIRead(vPath, vgauge, "deventos", "False", False, False))


            CheckBox12.Checked = Trim(INIRead(vPath, vgauge, "subtotals", "False", False, False))
            If INIRead(vPath, vgauge, "resume", "sim", False, False) <> "sim" Then
                CheckBox3.Checked = False
            Else
                CheckBox3.Checked = True
            End If
            ' qfonte runs last inside the Try, after every font, colour and size control has its
            ' value.
            qfonte()

        Catch ex As Exception
            ' ActiveForm is passed as the owner of the message box.
            MessageBox.Show(ActiveForm, ex.Message)
        End Try


        Dim vqry As String

        ' vcarrega is set before the grids are rebuilt. The value key is read again through
        ' form1.repq. If the result names a _memo file, that file's lines are joined with single
        ' spaces into vqry.
        vcarrega = True
        vqry = form1.repq(INIRead(vPath, vgauge, "value", "", False, False))
        If InStr(LCase(vqry), "_memo") > 0 Then

            Dim fqn1, linha As String
            fqn1 = pastaprojeto + "\" + pasta + "\ini\" + nlayout + "\" + vgauge + ".memo"
            Dim vfile As New StreamReader(fqn1, System.Text.Encoding.Default)
            vqry = ""
            While vfile.Peek <> -1
                linha = vfile.ReadLine()
                vqry = vqry + " " + linha
            End While
            vfile.Close()
        End If

        Dim vconfig As String
        ' xstring is built from the stringODBC key of the projeto section in the file named by
        ' pconfig. Every "path" in it is replaced by the project folder before pparceiro receives
        ' it.
        vconfig = pconfig()
        xstring = pparceiro(INIRead(vconfig, projeto, "stringODBC", "", False, False).Replace("path", pastaprojeto), "")

        ' campo is emptied here and receives one entry for each dimension row added below, in the
        ' same order as the rows in GridView1.
        campo.Items.Clear()
        monta_grid()
        Dim maparam, nomearq1 As String
        ' vgauge_dimension.ini in the same TabpageN folder holds one field per line, with
        ' semicolon-separated columns. If the file is missing, GridView1 keeps only what
        ' monta_grid produced.
        nomearq1 = pastaprojeto + "\" + pasta + "\ini\" + nlayout + "\" + vgauge + "_dimension.ini"
        Dim vparam As String
        ' valorlinha is a "|"-separated list of field names. A value field found in this list
        ' becomes ValorLinha instead of Valor.
        vparam = Trim(INIRead(vPath, vgauge, "valorlinha", "", False, False))
        If File.Exists(nomearq1) Then
            Dim vfile As New StreamReader(nomearq1, System.Text.Encoding.Default)
            Dim linha1, linha, p1, p2, p3 As String

            Dim vmarr As Boolean
            Dim marr(), marr1(), marr2(), marr3() As String
            Dim idd, bt, pos, np, i, emeio As Integer
            Dim ccc, stipo1, sumform, vtipo, svc, slc, scor1, scor2, pcor As String
            Dim spassar, pdia, pandamento, preal, mart1() As String, op10 As String
            While vfile.Peek <> -1

                linha = vfile.ReadLine()
                If Trim(linha) <> "" Then
                    marr = Split(linha, ",")
                    ' The line is split on semicolons, so marr(0) is the field name and a later
                    ' column 9 can set the type.
                    marr = Split(linha, ";")

                    ' A non-empty result from acha_valor for the field name marks the field as a
                    ' value field. An empty result leaves it as Texto, with defaults for colour
                    ' and flags.
                    p2 = acha_valor(Trim(marr(0)), "")
                    vtipo = "Texto"

                    p3 = ""
                    pcor = ""
                    scor1 = "False"
                    scor2 = "False"
                    svc = ""
                    slc = "False"
                    sumform = "False"
                    If p2 <> "" Then
                        ' The first part of the result is compared, after trimming, with each
                        ' valorlinha entry. For example, valorlinha "Qtd|Total" and result
                        ' "Total;Red" give ValorLinha. Only plain Valor fields are added to
                        ' ComboBox16.
                        marr1 = Split(p2, ";")
                        vtipo = "Valor"
                        vmarr = False
                        mart1 = Split(vparam, "|")
                        For i = 0 To UBound(mart1)
                            If Trim(mart1(i)) = Trim(marr1(0)) Then
                                vmarr = True
                                Exit For
                            End If
                        Next
                        If vmarr = True Then
                            vtipo = "ValorLinha"
                        End If
                        If vtipo = "Valor" Then
                            ComboBox16.Items.Add(Trim(marr1(0)))
                        End If

                        stipo1 = ""
                        emeio = 0
                        pos = 0
                        emeio = 1
                        pos = 0
                        ' With emeio 1 and pos 0, the second part of the result becomes pcor and a
                        ' third part becomes scor1. Columns 16 and 11 of the line override these
                        ' when present.
                        If UBound(marr1) >= emeio Then
                            pcor = Trim(marr1(pos + 1))
                        End If
                        If UBound(marr1) >= 2 Then
                            scor1 = Trim(marr1(2))
                        End If

                        If stipo1 = "S" Then
                            stipo1 = "Valor visivel"
                        Else
                            stipo1 = ""
                        End If

                    End If

                    ' The whole line is then parsed column by column, and each column after the
                    ' first is read only if it exists, so short lines keep the defaults. Column 1
                    ' is read without a length check, so each line needs at least one semicolon.
                    p1 = linha
                    Dim agregar As String
                    agregar = "false"
                    p2 = ""
                    Dim simple, usemax, usemin, useavg, formula1 As String
                    simple = "false"
                    usemax = "false"
                    usemin = "false"
                    useavg = "false"
                    formula1 = "false"
                    stipo1 = ""
                    agregar = ""
                    If p1 <> "" Then
                        ' When column 9 is present, it sets the type. The read at index 9 further
                        ' down takes any value, not only "Data".
                        If UBound(marr) >= 9 Then
                            If Trim(marr(9)) = "Data" Then
                                vtipo = marr(9)
                            End If
                        End If

                        marr2 = Split(p1, ";")
                        p3 = marr2(1)
                        If UBound(marr2) >= 2 Then
                            agregar = Trim(marr2(2))
                        End If
                        If UBound(marr2) >= 3 Then
                            p2 = Trim(marr2(3))
                        End If
                        If UBound(marr2) >= 4 Then
                            simple = Trim(marr2(4))
                        End If
                        If UBound(marr2) >= 5 Then
                            usemax = Trim(marr2(5))
                        End If

                        If UBound(marr2) >= 6 Then
                            usemin = Trim(marr2(6))
                        End If
                        If UBound(marr2) >= 7 Then
                            useavg = Trim(marr2(7))
                        End If
                        If UBound(marr2) >= 8 Then
                            formula1 = Trim(marr2(8))
                        End If

                        If UBound(marr2) >= 9 Then
                            vtipo = Trim(marr2(9))
                        End If

                        If UBound(marr2) >= 10 Then
                            stipo1 = Trim(marr2(10))
                        End If
                        If UBound(marr2) >= 11 Then
                            scor1 = Trim(marr2(11))
                        End If
                        If UBound(marr2) >= 12 Then
                            scor2 = Trim(marr2(12))
                        End If
                        If UBound(marr2) >= 13 Then
                            svc = Trim(marr2(13))
                        End If
                        If UBound(marr2) >= 14 Then
                            slc = Trim(marr2(14))
                        End If

                        If UBound(marr2) >= 15 Then
                            sumform = Trim(marr2(15))
                        End If
                        If UBound(marr2) >= 16 Then
                            pcor = Trim(marr2(16))
                        End If
                        ' Empty flags become "False", so each flag cell gets "True"-style or
                        ' "False" text. agregar becomes "True" for "S" or "True", and "False" for
                        ' anything else, including blank.
                        If Trim(scor1) = "" Then
                            scor1 = "False"
                        End If
                        If Trim(scor2) = "" Then
                            scor2 = "False"
                        End If
                        If Trim(slc) = "" Then
                            slc = "False"
                        End If
                        If Trim(sumform) = "" Then
                            sumform = "False"
                        End If
                        If Trim(agregar) = "S" Or agregar = "True" Then
                            agregar = "True"
                        Else
                            agregar = "False"
                        End If
                        If Trim(simple) = "" Then
                            simple = "False"
                        End If
                        If Trim(usemax) = "" Then
                            usemax = "False"
                        End If
                        If Trim(usemin) = "" Then
                            usemin = "False"
                        End If
                        If Trim(useavg) = "" Then
                            useavg = "False"
                        End If
                        If Trim(formula1) = "" Then
                            formula1 = "False"
                        End If
                        ' The cell order must match the grid columns: name, column 1, type,
                        ' colour, aggregate, column 3, columns 4 to 8, two empty cells, then
                        ' columns 10 to 15. For example, the line "Cidade;Cidade" gives the row
                        ' "Cidade", "Cidade", "Texto", "", "False", "", five "False", two "", "",
                        ' "False", "False", "", "False", "False".
                        GridView1.Rows.Add(Trim(marr(0)), p3, vtipo, pcor, agregar, p2, simple, usemax, usemin, useavg, formula1, "", "", stipo1, scor1, scor2, svc, slc, sumform)
                        campo.Items.Add(Trim(marr(0)))
                    End If

                End If
            End While
            vfile.Close()
        End If
        ' inicial is cleared only after the dimension grid is filled.
        inicial = False

        Dim nomearq2 As String
        ' vgauge_formula.ini holds one formula per line, in comma-separated columns.
        nomearq2 = pastaprojeto + "\" + pasta + "\ini\" + nlayout + "\" + vgauge + "_formula.ini"
        If File.Exists(nomearq2) Then
            Dim vfile As New StreamReader(nomearq2, System.Text.Encoding.Default)
            Dim linha1, linha, p1, p2, p3, marr4() As String
            Dim scor1 As String
            linha1 = ""
            Dim marr(), marr2(), marr3() As String
            Dim idd, bt As Integer
            While vfile.Peek <> -1
                linha1 = vfile.ReadLine()
                If Trim(linha1) <> "" Then
                    ' Column 1 has its semicolons turned back into commas, and column 2 is taken
                    ' as it is. Column 4 defaults to "2" and column 7 to "False". Columns 0 and 3
                    ' are not used. For example, "x,a;b,c" gives the row "a,b", "c", "2", "", "",
                    ' "False". Each line needs at least three comma-separated parts.
                    marr = Split(linha1, ",")
                    p1 = ""
                    p2 = ""
                    p3 = ""
                    scor1 = "False"
                    If UBound(marr) >= 4 Then
                        p1 = Trim(marr(4))
                    End If
                    If Trim(p1) = "" Then
                        p1 = "2"
                    End If
                    If UBound(marr) >= 5 Then
                        p2 = Trim(marr(5))
                    End If
                    If UBound(marr) >= 6 Then
                        p3 = Trim(marr(6))
                    End If
                    If UBound(marr) >= 7 Then
                        scor1 = Trim(marr(7))
                    End If
                    If Trim(scor1) = "" Then
                        scor1 = "False"
                    End If
                    GridView2.Rows.Add(Trim(Replace(marr(1), ";", ",")), Trim(marr(2)), p1, p2, p3, scor1)
                End If

            End While
            vfile.Close()

        End If
        ' The menu strip is shown only after both grids are filled, including when the settings
        ' Try failed.
        MenuStrip1.Visible = True


    End Sub

End Class
