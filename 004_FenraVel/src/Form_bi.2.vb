' Loads one gauge's layout settings for the current tab into this editor form when it opens. The
' Load handler builds the settings path from the project folder, `pasta` and the tab folder. It
' fills the colour and font lists, then copies each key of the `vgauge` section of layout.ini into
' a control, with a default where the key is missing. After that it reads files named after the
' gauge (.memo, .qmemo, _dimension.ini, _formula.ini) and turns each non-blank line of the last
' two into rows of GridView1 and GridView2. Errors in the settings block are shown in a message
' box, but the file loading after it still runs.
Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: `tabpag` must be assigned before `vPath` is built, because every later
    ''' INIRead uses `vPath` and every companion file path uses `tabpag`.
    ''' </summary>
    Private Sub Form_bi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pivot1 = nform.gaugexbc
        ' No caller sets the tab folder: it is form1's tabpag() of the current tab.
        tabpag = nform.tabpag()
        manual_translate(Me, "bi")
        tutorial(MenuStrip1, "bi")
        idioma(Me, "bi")
        ' All settings share one file per tab and one section per gauge. For example, project
        ' folder P, `pasta` F and tab folder T give P\F\ini\T\layout.ini, read under section
        ' `vgauge`.
        vPath = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\layout.ini"

        ' The caption and icon are copied from `nform`, so this editor shows the same title and
        ' icon as that form.
        Me.Text = nform.Text
        Me.Icon = nform.Icon

        TextBox1.ContextMenuStrip = ContextMenuStrip1

        ' Any exception from here through `qfonte()` jumps to the catch below and skips the
        ' remaining reads. Controls already filled keep their values, and the code after End Try
        ' still runs.
        Try


            ' Only `campoletra` is cleared first and given the extra entry "Nenhuma" ahead of the
            ' colour names. The other colour combos receive the colour list only.
            campoletra.Items.Clear()
            campoletra.Items.Add("Nenhuma")
            ' Every KnownColor member name goes into nine combo boxes in enum order. These names
            ' are the values the colour keys below are expected to hold.
            For Each colorName As String In [Enum].GetNames(GetType(KnownColor))
                ComboBox5.Items.Add(colorName)
                ComboBox4.Items.Add(colorName)
                ComboBox9.Items.Add(colorName)
                ComboBox6.Items.Add(colorName)
                ComboBox12.Items.Add(colorName)
                ComboBox10.Items.Add(colorName)
                campoletra.Items.Add(colorName)
                ComboBox15.Items.Add(colorName)
                ComboBox13.Items.Add(colorName)
            Next

            ' Each installed font family name is added to the four font-name combos.
            For Each fonte As FontFamily In FontFamily.Families
                ComboBox7.Items.Add(fonte.Name)
                ComboBox8.Items.Add(fonte.Name)
                ComboBox11.Items.Add(fonte.Name)
                ComboBox14.Items.Add(fonte.Name)
            Next

            ' Assigning Text directly shows a stored value even if it is not in the item list. A
            ' missing key gives the empty default, which leaves the combo blank.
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


            ' CBool on the INI text accepts "True"/"False" and numeric strings. Any other stored
            ' text throws InvalidCastException, which the outer catch reports, and no later
            ' setting is loaded.
            CheckBox44.Checked = CBool(INIRead(vPath, vgauge, "checkbox44", "False", False, False))
            CheckBox45.Checked = CBool(INIRead(vPath, vgauge, "checkbox45", "False", False, False))
            CheckBox46.Checked = CBool(INIRead(vPath, vgauge, "checkbox46", "False", False, False))
            CheckBox47.Checked = CBool(INIRead(vPath, vgauge, "checkbox47", "False", False, False))
            CheckBox48.Checked = CBool(INIRead(vPath, vgauge, "checkbox48", "False", False, False))
            CheckBox49.Checked = CBool(INIRead(vPath, vgauge, "checkbox49", "False", False, False))
            CheckBox50.Checked = CBool(INIRead(vPath, vgauge, "checkbox50", "False", False, False))
            CheckBox51.Checked = CBool(INIRead(vPath, vgauge, "checkbox51", "False", False, False))
            CheckBox52.Checked = CBool(INIRead(vPath, vgauge, "checkbox52", "False", False, False))
            CheckBox53.Checked = CBool(INIRead(vPath, vgauge, "checkbox53", "False", False, False))
            CheckBox54.Checked = CBool(INIRead(vPath, vgauge, "checkbox54", "False", False, False))

            CheckBox14.Checked = CBool(INIRead(vPath, vgauge, "fontebold_totais", "False", False, False))
            CheckBox8.Checked = CBool(INIRead(vPath, vgauge, "fontebold_valueheader", "False", False, False))
            CheckBox11.Checked = CBool(INIRead(vPath, vgauge, "fontecenter_valueheader", "False", False, False))
            CheckBox26.Checked = CBool(INIRead(vPath, vgauge, "fieldslist", "False", False, False))
            CheckBox28.Checked = CBool(INIRead(vPath, vgauge, "fieldslistfora", "False", False, False))
            CheckBox43.Checked = CBool(INIRead(vPath, vgauge, "deventos", "False", False, False))
            CheckBox29.Checked = CBool(INIRead(vPath, vgauge, "passar_param1", "False", False, False))
            CheckBox34.Checked = CBool(INIRead(vPath, vgauge, "usesum", "False", False, False))
            CheckBox30.Checked = CBool(INIRead(vPath, vgauge, "passar_param2", "False", False, False))
            CheckBox31.Checked = CBool(INIRead(vPath, vgauge, "passar_param3", "False", False, False))
            CheckBox32.Checked = CBool(INIRead(vPath, vgauge, "passar_param4", "False", False, False))
            ' Font sizes are wrapped separately, so a failure while setting them is ignored
            ' silently and loading continues.
            Try
                tbcfonte.Text = INIRead(vPath, vgauge, "fontesize_cell", "", False, False)
                tbcfonte1.Text = INIRead(vPath, vgauge, "fontesize_header", "", False, False)
                tbcfonte2.Text = INIRead(vPath, vgauge, "fontesize_fieldheader", "", False, False)
                tbcfonte3.Text = INIRead(vPath, vgauge, "fontesize_valueheader", "", False, False)
            Catch ex As Exception
            End Try

            label4.Text = vgauge
            ' In VB, `+` binds tighter than `&`, so the index is incremented before concatenation.
            ' A selected index of 0 shows "Tabpage1".
            label56.Text = "Tabpage" & nform.TabControl1.SelectedTabPageIndex + 1

            Dim vvstring As String
            ' The raw "value" entry and the tab folder are only passed to `grava_log` here.
            ' Neither is used again in this method.
            vvstring = INIRead(vPath, vgauge, "value", "", False, False)
            grava_log(vgauge, vvstring, "", "")
            grava_log(vgauge, tabpag, "", "")
            Dim ffmemo As String
            ' The memo file sits beside layout.ini and is named after the gauge, for example
            ' T\gauge1.memo.
            ffmemo = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & ".memo"
            If IO.File.Exists(ffmemo) Then
                grava_log(vgauge, ffmemo, "", "")
                Dim io1 As New IO.StreamReader(ffmemo, System.Text.Encoding.Default)
                TextBox1.Text = ""
                ' Peek returns -1 at end of file. Each line is prefixed with a space and followed
                ' by vbCrLf, so lines "a" and "b" become " a", newline, " b", newline.
                Do While io1.Peek <> -1
                    TextBox1.Text = TextBox1.Text & " " & io1.ReadLine & vbCrLf
                Loop
                io1.Close()
            End If
            vvstring = INIRead(vPath, vgauge, "qdic", "", False, False)
            ' The "_qmemo" test ignores case because of LCase. A matching qdic means the text
            ' comes from the .qmemo file. A non-empty qdic without it is used as the text itself.
            ' An empty qdic leaves MemoEdit1 unchanged.
            If InStr(LCase(vvstring), "_qmemo") > 0 Then
                Dim ffmemoq As String
                ffmemoq = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & ".qmemo"
                If IO.File.Exists(ffmemoq) Then
                    Dim io1 As New IO.StreamReader(ffmemoq, System.Text.Encoding.Default)
                    MemoEdit1.Text = ""
                    Do While io1.Peek <> -1
                        ' Unlike the .memo loop, no line breaks are kept: lines "a" and "b" become
                        ' " a b".
                        MemoEdit1.Text = MemoEdit1.Text & " " & io1.ReadLine
                    Loop
                    io1.Close()
                End If
            ElseIf vvstring <> "" Then
                MemoEdit1.Text = vvstring
            End If
            ' Val reads only the leading number, so "250px" gives 250 and "abc" gives 0. A missing
            ' key falls back to 200.
            vvstring = INIRead(vPath, vgauge, "height", "", False, False)
            If vvstring <> "" Then
                TextBox10.Text = Val(vvstring)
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
            ' These two keys are the only text fields here with a non-empty default, "200".
            TextBox16.Text = INIRead(vPath, vgauge, "lfcus", "200", False, False)
            TextBox17.Text = INIRead(vPath, vgauge, "afcus", "200", False, False)
            CheckBox17.Checked = CBool(INIRead(vPath, vgauge, "franko", "False", False, False))
            CheckBox27.Checked = CBool(INIRead(vPath, vgauge, "topoutros", "False", False, False))
            ComboBox17.Text = INIRead(vPath, vgauge, "tipoconex", "", False, False)

            ' Width follows the same rule as height, with 400 as the fallback when the key is
            ' missing.
            vvstring = INIRead(vPath, vgauge, "width", "", False, False)
            If vvstring <> "" Then
                TextBox9.Text = Val(vvstring)
            Else
                TextBox9.Text = 400
            End If
            TextBox18.Text = INIRead(vPath, vgauge, "id", "", False, False)
            If TextBox18.Text <> "" Then
            End If
            TextBox3.Text = INIRead(vPath, vgauge, "conexao", "", False, False)
            If Trim(TextBox3.Text) = "" And 1 = 0 Then
                Label39.Visible = False
                ComboBox17.Visible = False
                Label2.Visible = False
                TextBox3.Visible = False
            End If


            carrega()

            ' The two data-source combos are filled only after `carrega()` has returned.
            ComboBox18.Text = INIRead(vPath, vgauge, "datasource", "", False, False)
            ComboBox21.Text = INIRead(vPath, vgauge, "datasource2", "", False, False)
            ' With a data source set, TextBox1 keeps the memo text loaded above but becomes
            ' read-only to the user. A blank or whitespace-only data source re-enables it.
            If Trim(ComboBox18.Text) <> "" Then
                TextBox1.Enabled = False
            Else
                TextBox1.Enabled = True
            End If
            ' The yes/no flags compare against the exact lowercase "sim". Anything else, including
            ' "Sim", unchecks the box. `mtotais`, `mtotaisl` and `cabecalhos` default to "nao", so
            ' a missing key leaves them unchecked.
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
            ' Assigning the trimmed string to Checked relies on VB's implicit String-to-Boolean
            ' conversion. This behaves like CBool, including the exception for non-Boolean text.
            CheckBox16.Checked = Trim(INIRead(vPath, vgauge, "tnear", "False", False, False))
            CheckBox6.Checked = Trim(INIRead(vPath, vgauge, "bloquear", "False", False, False))
            CheckBox13.Checked = Trim(INIRead(vPath, vgauge, "naoordenar", "False", False, False))
            ' `otimizar` defaults to "sim", so a missing key leaves CheckBox1 checked. `resume`
            ' behaves the same way further down.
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
            ' This call uses the shorter INIRead overload with no default argument; only the
            ' result "sim" checks the box.
            If INIRead(vPath, vgauge, "salvarfiltros") <> "sim" Then
                CheckBox2.Checked = False
            Else
                CheckBox2.Checked = True
            End If
            CheckBox9.Checked = Trim(INIRead(vPath, vgauge, "sordenar", "False", False, False))
            CheckBox10.Checked = Trim(INIRead(vPath, vgauge, "negative", "False", False, False))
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

            ' `qfonte()` runs last in the block, after every font, colour and size field above has
            ' been filled.
            qfonte()

        Catch ex As Exception
            ' Only the message text is shown, owned by whichever form is active.
            MessageBox.Show(ActiveForm, ex.Message)
        End Try

        ' `vcarrega` becomes True even when the settings block failed part way.
        vcarrega = True

        Dim fmemo As String = ""
        Dim ffmemo1 As String
        ffmemo1 = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & ".memo"
        If IO.File.Exists(ffmemo1) Then
            Dim io1 As New IO.StreamReader(ffmemo1, System.Text.Encoding.Default)
            fmemo = ""
            Do While io1.Peek <> -1
                fmemo = fmemo & " " & io1.ReadLine
            Loop
            io1.Close()

        End If


        Dim fconfig As String = pconfig()
        ' The ODBC string comes from the `projeto` section of the file returned by `pconfig()`.
        ' Every case-sensitive "path" in it is replaced with the project folder, and the result
        ' passes through `pparceiro` before being stored in `xstring`.
        xstring = pparceiro(INIRead(fconfig, projeto, "stringODBC", "", False, False).Replace("path", pastaprojeto), "")
        ' `campo` is emptied and `monta_grid()` runs before the dimension loop refills the list
        ' and adds rows to GridView1.
        campo.Items.Clear()
        monta_grid()
        Dim fdimension As String = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & "_dimension.ini"
        ' `valorlinha` holds pipe-separated measure names, such as "Qtd|Valor". Measures listed
        ' there are typed "ValorLinha"; other measures are typed "Valor".
        Dim vvalorlinha As String = Trim(INIRead(vPath, vgauge, "valorlinha", "", False, False))
        If System.IO.File.Exists(fdimension) Then
            Dim oReader As New System.IO.StreamReader(fdimension, System.Text.Encoding.Default)
            Do While oReader.Peek <> -1
                Dim ss As String = oReader.ReadLine
                If Trim(ss) <> "" Then
                    Dim tt1() As String = Split(ss, ",")
                    ' Fields in a dimension line are separated by semicolons, and tt1(0) is the
                    ' dimension name.
                    tt1 = Split(ss, ";")
                    Dim aresult As String
                    ' A non-empty result from `acha_valor` marks the entry as a measure. Its text
                    ' is semicolon-separated: res(0) is the name, res(1) the total field and
                    ' res(2) the hidden flag.
                    aresult = acha_valor(Trim(tt1(0)), "")
                    Dim tipo As String = "Texto"
                    Dim campoorig As String = ""
                    Dim campototal As String = ""

                    Dim oculto As String = "False"
                    Dim montar As String = "False"
                    Dim param As String = ""
                    Dim nomeparam As String = "False"
                    Dim sparam As String = "False"


                    If aresult <> "" Then

                        Dim res() As String
                        res = Split(aresult, ";")
                        tipo = "Valor"
                        Dim ach As Boolean = False

                        Dim grups() As String
                        grups = Split(vvalorlinha, "|")
                        Dim i As Integer
                        ' The search compares trimmed names exactly. With valorlinha "Qtd|Valor"
                        ' and res(0) "Valor", the match gives "ValorLinha". With res(0) "Preco"
                        ' there is no match, so it stays "Valor" and is added to ComboBox16.
                        For i = 0 To UBound(grups)
                            If Trim(grups(i)) = Trim(res(0)) Then
                                ach = True
                                Exit For
                            End If
                        Next

                        If ach Then
                            tipo = "ValorLinha"
                        End If

                        If tipo = "Valor" Then
                            ComboBox16.Items.Add(Trim(res(0)))

                        End If
                        Dim campotemp As String = ""
                        Dim ii, n As Integer
                        ii = 1 : n = 0
                        ' Because ii is 1 and n is 0, this reads res(1) only when the result has
                        ' at least two parts.
                        If UBound(res) >= ii Then
                            campototal = Trim(res(n + 1))
                        End If
                        If UBound(res) >= 2 Then
                            oculto = Trim(res(2))
                        End If
                        If campotemp = "S" Then
                        End If
                    End If

                    ' `expressao` is the whole line. Since blank lines were skipped above, it is
                    ' never empty here.
                    Dim expressao As String = ss
                    Dim expfunc As String = "false"
                    Dim linhaquebra As String = ""
                    Dim tituloalinhar As String = "false"
                    Dim hidetotaisl As String = "false"
                    Dim fundofiltro As String = "false"
                    Dim mgroup As String = "false"
                    Dim txform As String = "false"
                    Dim campotipo As String = ""
                    expfunc = ""
                    If expressao <> "" Then
                        If UBound(tt1) >= 9 Then
                            If Trim(tt1(9)) = "Data" Then
                                tipo = tt1(9)
                            End If
                        End If
                        ' The same line is split again. Its later fields override what
                        ' `acha_valor` supplied: field 9 replaces the type, field 11 the hidden
                        ' flag and field 16 the total field. For example, a 10-field line takes
                        ' its type from field 9 even when that field is blank.
                        Dim pp() As String = Split(expressao, ";")
                        ' Field 1 is required. A line without a semicolon makes pp(1) throw
                        ' IndexOutOfRangeException, which is not caught in this part of the
                        ' handler.
                        campoorig = pp(1)
                        If UBound(pp) >= 2 Then
                            expfunc = Trim(pp(2))
                        End If
                        If UBound(pp) >= 3 Then
                            linhaquebra = Trim(pp(3))
                        End If
                        If UBound(pp) >= 4 Then
                            tituloalinhar = Trim(pp(4))
                        End If
                        If UBound(pp) >= 5 Then
                            hidetotaisl = Trim(pp(5))
                        End If
                        If UBound(pp) >= 6 Then
                            fundofiltro = Trim(pp(6))
                        End If
                        If UBound(pp) >= 7 Then
                            mgroup = Trim(pp(7))
                        End If
                        If UBound(pp) >= 8 Then
                            txform = Trim(pp(8))
                        End If
                        If UBound(pp) >= 9 Then
                            tipo = Trim(pp(9))
                        End If
                        If UBound(pp) >= 10 Then
                            campotipo = Trim(pp(10))
                        End If
                        If UBound(pp) >= 11 Then
                            oculto = Trim(pp(11))
                        End If
                        If UBound(pp) >= 12 Then
                            montar = Trim(pp(12))
                        End If
                        If UBound(pp) >= 13 Then
                            param = Trim(pp(13))
                        End If
                        If UBound(pp) >= 14 Then
                            nomeparam = Trim(pp(14))
                        End If
                        If UBound(pp) >= 15 Then
                            sparam = Trim(pp(15))
                        End If
                        If UBound(pp) >= 16 Then
                            campototal = Trim(pp(16))
                        End If
                        ' Blank flag fields are normalised to "False", so the grid never receives
                        ' an empty Boolean-like cell for them.
                        If Trim(oculto) = "" Then
                            oculto = "False"
                        End If
                        If Trim(montar) = "" Then
                            montar = "False"
                        End If
                        If Trim(nomeparam) = "" Then
                            nomeparam = "False"
                        End If
                        If Trim(sparam) = "" Then
                            sparam = "False"
                        End If
                        ' Only "S" or "True" count as on; "true" or "s" become "False".
                        If (Trim(expfunc) = "S" Or expfunc = "True") Then
                            expfunc = "True"
                        Else
                            expfunc = "False"
                        End If

                        If Trim(tituloalinhar) = "" Then
                            tituloalinhar = "False"
                        End If
                        If Trim(hidetotaisl) = "" Then
                            hidetotaisl = "False"
                        End If
                        If Trim(fundofiltro) = "" Then
                            fundofiltro = "False"
                        End If
                        If Trim(mgroup) = "" Then
                            mgroup = "False"
                        End If
                        If Trim(txform) = "" Then
                            txform = "False"
                        End If

                        ' The array order must match GridView1's column order. Positions 11 and 12
                        ' are always empty strings.
                        Dim itens() As String = {Trim(tt1(0)), campoorig, tipo, campototal, expfunc, linhaquebra, tituloalinhar, hidetotaisl, fundofiltro, mgroup, txform, "", "", campotipo, oculto, montar, param, nomeparam, sparam}
                        GridView1.Rows.Add(itens)
                        ' `campo` receives each dimension name in file order, in step with the
                        ' GridView1 rows.
                        campo.Items.Add(Trim(tt1(0)))
                    End If

                End If

            Loop
            oReader.Close()
        End If
        ' `inicial` is cleared only after all dimension rows are in the grid.
        inicial = False

        ' The formula file uses commas as field separators. Field 0 is not shown, and fields 1 and
        ' 2 are required; a line with fewer than three fields throws at ss1(2).
        Dim fformula As String = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & "_formula.ini"
        If System.IO.File.Exists(fformula) Then
            Dim oReader As New System.IO.StreamReader(fformula, System.Text.Encoding.Default)
            Dim ssx As String = ""
            Do While oReader.Peek <> -1
                ssx = oReader.ReadLine
                If Trim(ssx) <> "" Then
                    Dim ss1() As String = Split(ssx, ",")
                    Dim tipo As String = ""
                    Dim comentario As String = ""
                    Dim formulanome As String = ""
                    Dim validaez As String = "False"
                    If UBound(ss1) >= 4 Then
                        tipo = Trim(ss1(4))
                    End If
                    If Trim(tipo) = "" Then
                        ' A missing or blank type field becomes "2", and a blank validation field
                        ' becomes "False".
                        tipo = "2"
                    End If
                    If UBound(ss1) >= 5 Then
                        comentario = Trim(ss1(5))
                    End If

                    If UBound(ss1) >= 6 Then
                        formulanome = Trim(ss1(6))
                    End If

                    If UBound(ss1) >= 7 Then
                        validaez = Trim(ss1(7))
                    End If
                    If Trim(validaez) = "" Then
                        validaez = "False"
                    End If

                    ' Semicolons in field 1 are shown as commas. For example, the line "x,a;b,c"
                    ' produces the row "a,b", "c", "2", "", "", "False".
                    Dim itens1() As String = {Trim(Replace(ss1(1), ";", ",")), Trim(ss1(2)), tipo, comentario, formulanome, validaez}
                    GridView2.Rows.Add(itens1)

                End If
            Loop
            oReader.Close()
        End If

        ' The menu strip is made visible only at the end, after both grids are loaded.
        MenuStrip1.Visible = True


    End Sub


End Class
