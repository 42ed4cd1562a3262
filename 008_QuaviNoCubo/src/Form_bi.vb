' Loads one widget's settings into this configuration form. It works out the tab's INI folder,
' fills the color and font pickers, and copies the keys of the widget's vgauge section of
' layout.ini into the controls. It then reads the ODBC string and builds GridView1, Gridfil and
' GridView2 from dimension, fact, filter and formula files. Those files have two layouts. With a
' cube name in TextBox7 they live under form1.caminhocubo\<cube> and are split on commas. With
' TextBox7 empty they sit beside layout.ini as vgauge-prefixed .ini files split on semicolons.
Imports System.IO
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Partial Public Class Form_bi
    Inherits Form

    ''' <summary>
    ''' Order matters: vpath must be built before any INIRead, and TextBox7 must be filled from the
    ''' INI before the cube/per-widget branches below test it.
    ''' </summary>
    Private Sub Form_bi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default folder name comes from the selected tab's zero-based index, so index 0 gives
        ' "Tabpage1"; Trim turns the integer into a string here.
        Dim tabv = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            ' If form1.acha_tabn throws, or returns text CInt cannot convert, the empty Catch
            ' keeps the index-based folder name; a result of zero or less also keeps it.
            Dim numero = CInt(Trim(form1.acha_tabn(tabp.Text)))
            If numero > 0 Then
                tabv = "Tabpage" & Trim(numero)
            End If
        Catch ex As Exception
        End Try
        manual_translate(Me, "bi")
        tutorial(MenuStrip1, "bi")
        idioma(Me, "bi")
        ' Every per-widget setting below is read from this file, under the section named by
        ' vgauge.
        vpath = Application.StartupPath & "\" & pasta & "\ini\" & tabv & "\layout.ini"
        Me.Text = form1.Text
        Me.Icon = form1.Icon
        TextBox1.ContextMenuStrip = ContextMenuStrip1
        Try
            Dim ff As FontFamily
            ' Each color combo is filled with every KnownColor name, so saved colors are stored
            ' and shown as these names.
            For Each kName As String In [Enum].GetNames(GetType(KnownColor))
                ComboBox5.Items.Add(kName)
                ComboBox4.Items.Add(kName)
                ComboBox9.Items.Add(kName)
                ComboBox6.Items.Add(kName)

                ComboBox12.Items.Add(kName)
                ComboBox10.Items.Add(kName)

                ComboBox15.Items.Add(kName)
                ComboBox13.Items.Add(kName)
            Next

            ' The four font combos list every installed font family by name.
            For Each ff In FontFamily.Families
                ComboBox7.Items.Add(ff.Name)
                ComboBox8.Items.Add(ff.Name)

                ComboBox11.Items.Add(ff.Name)
                ComboBox14.Items.Add(ff.Name)
            Next

            ' An empty default leaves a combo blank when the key is missing.
            ComboBox5.Text = INIRead(vpath, vgauge, "fontefore_cell", "", False, False)
            ComboBox4.Text = INIRead(vpath, vgauge, "fonteback_cell", "", False, False)
            ComboBox7.Text = INIRead(vpath, vgauge, "fontename_cell", "", False, False)
            ComboBox9.Text = INIRead(vpath, vgauge, "fontefore_header", "", False, False)
            ComboBox6.Text = INIRead(vpath, vgauge, "fonteback_header", "", False, False)
            ComboBox8.Text = INIRead(vpath, vgauge, "fontename_header", "", False, False)

            ComboBox12.Text = INIRead(vpath, vgauge, "fontefore_fieldheader", "", False, False)
            ComboBox10.Text = INIRead(vpath, vgauge, "fonteback_fieldheader", "", False, False)
            ComboBox11.Text = INIRead(vpath, vgauge, "fontename_fieldheader", "", False, False)

            ComboBox15.Text = INIRead(vpath, vgauge, "fontefore_valueheader", "", False, False)
            ComboBox13.Text = INIRead(vpath, vgauge, "fonteback_valueheader", "", False, False)
            ComboBox14.Text = INIRead(vpath, vgauge, "fontename_valueheader", "", False, False)

            ' The string from INIRead is converted to Boolean on assignment. "True"/"False"
            ' convert; any other text throws, and the outer Catch then skips every setting after
            ' that point.
            CheckBox44.Checked = INIRead(vpath, vgauge, "checkbox44", "False", False, False)
            CheckBox45.Checked = INIRead(vpath, vgauge, "checkbox45", "False", False, False)
            CheckBox46.Checked = INIRead(vpath, vgauge, "checkbox46", "False", False, False)
            CheckBox47.Checked = INIRead(vpath, vgauge, "checkbox47", "False", False, False)
            CheckBox48.Checked = INIRead(vpath, vgauge, "checkbox48", "False", False, False)
            CheckBox49.Checked = INIRead(vpath, vgauge, "checkbox49", "False", False, False)
            CheckBox50.Checked = INIRead(vpath, vgauge, "checkbox50", "False", False, False)
            CheckBox51.Checked = INIRead(vpath, vgauge, "checkbox51", "False", False, False)
            CheckBox52.Checked = INIRead(vpath, vgauge, "checkbox52", "False", False, False)
            CheckBox53.Checked = INIRead(vpath, vgauge, "checkbox53", "False", False, False)
            CheckBox54.Checked = INIRead(vpath, vgauge, "checkbox54", "False", False, False)


            CheckBox14.Checked = INIRead(vpath, vgauge, "fontebold_totais", "False", False, False)

            CheckBox8.Checked = INIRead(vpath, vgauge, "fontebold_valueheader", "False", False, False)
            CheckBox11.Checked = INIRead(vpath, vgauge, "fontecenter_valueheader", "False", False, False)

            CheckBox13.Checked = INIRead(vpath, vgauge, "gerarcubo", "False", False, False)
            CheckBox59.Checked = INIRead(vpath, vgauge, "sgerarcubo", "False", False, False)
            CheckBox18.Checked = INIRead(vpath, vgauge, "volumes", "False", False, False)
            CheckBox15.Checked = INIRead(vpath, vgauge, "nototals", "False", False, False)

            CheckBox16.Checked = INIRead(vpath, vgauge, "contadores", "False", False, False)

            CheckBox22.Checked = INIRead(vpath, vgauge, "contador1", "False", False, False)
            CheckBox23.Checked = INIRead(vpath, vgauge, "contador2", "False", False, False)
            CheckBox33.Checked = INIRead(vpath, vgauge, "contador3", "False", False, False)

            CheckBox56.Checked = INIRead(vpath, vgauge, "contador1v", "False", False, False)
            CheckBox55.Checked = INIRead(vpath, vgauge, "contador2v", "False", False, False)
            CheckBox34.Checked = INIRead(vpath, vgauge, "contador3v", "False", False, False)

            ' mfiltro is the only checkbox here whose missing-key default is "True".
            CheckBox41.Checked = INIRead(vpath, vgauge, "mfiltro", "True", False, False)
            CheckBox26.Checked = INIRead(vpath, vgauge, "fieldslist", "False", False, False)
            CheckBox28.Checked = INIRead(vpath, vgauge, "fieldslistfora", "False", False, False)

            CheckBox43.Checked = INIRead(vpath, vgauge, "deventos", "False", False, False)


            CheckBox29.Checked = INIRead(vpath, vgauge, "passar_param1", "False", False, False)
            CheckBox30.Checked = INIRead(vpath, vgauge, "passar_param2", "False", False, False)
            CheckBox31.Checked = INIRead(vpath, vgauge, "passar_param3", "False", False, False)
            CheckBox32.Checked = INIRead(vpath, vgauge, "passar_param4", "False", False, False)

            CheckBox19.Checked = INIRead(vpath, vgauge, "smenu", "False", False, False)
            CheckBox36.Checked = INIRead(vpath, vgauge, "tendencianao", "False", False, False)
            CheckBox37.Checked = INIRead(vpath, vgauge, "correlacaonao", "False", False, False)
            CheckBox38.Checked = INIRead(vpath, vgauge, "tutorialnao", "False", False, False)
            CheckBox39.Checked = INIRead(vpath, vgauge, "treeviewnao", "False", False, False)

            CheckBox42.Checked = INIRead(vpath, vgauge, "cemvermelho", "False", False, False)

            CheckBox40.Checked = INIRead(vpath, vgauge, "graficonao", "False", False, False)


            ' A failure on any font size is swallowed by this inner Try, so the remaining settings
            ' still load.
            Try

                tbcfonte.Text = INIRead(vpath, vgauge, "fontesize_cell", "", False, False)
                tbcfonte1.Text = INIRead(vpath, vgauge, "fontesize_header", "", False, False)
                tbcfonte2.Text = INIRead(vpath, vgauge, "fontesize_fieldheader", "", False, False)
                tbcfonte3.Text = INIRead(vpath, vgauge, "fontesize_valueheader", "", False, False)
            Catch ex As Exception
            End Try

            label4.Text = vgauge
            ' This label always shows the index-based tab name, even when acha_tabn gave tabv a
            ' different number.
            label56.Text = "Tabpage" & form1.TabControl1.SelectedTabPageIndex + 1

            Dim vvstring = INIRead(vpath, vgauge, "value", "", False, False)

            form1.grava_log(vgauge, vvstring, "", "")
            form1.grava_log(vgauge, tabv, "", "")
            ' A value containing "_memo", in any case, means the real text is too long for the INI
            ' and sits in <vgauge>.memo in the same tab folder.
            If InStr(LCase(vvstring), "_memo") > 0 Then
                Dim vcaminho = Application.StartupPath & "\" & pasta & "\ini\" & tabv & "\" & vgauge & ".memo"
                form1.grava_log(vgauge, vcaminho, "", "")
                ' There is no existence check here, so a missing .memo file throws and the outer
                ' Catch skips the rest of the settings.
                Dim sr As StreamReader = New StreamReader(vcaminho, System.Text.Encoding.Default)

                TextBox1.Text = ""
                Do While sr.Peek() <> -1

                    ' Each line gets a leading space and a trailing CRLF, so lines "a" and "b"
                    ' become " a\r\n b\r\n".
                    TextBox1.Text = TextBox1.Text & " " & sr.ReadLine() & vbCrLf
                Loop
                sr.Close()
            Else
                If vvstring <> "" Then
                    TextBox1.Text = vvstring
                End If
            End If

            vvstring = INIRead(vpath, vgauge, "qdic", "", False, False)
            ' qdic uses the same indirection with a "_qmemo" marker and a .qmemo file.
            If InStr(LCase(vvstring), "_qmemo") > 0 Then
                Dim vcaminho = Application.StartupPath & "\" & pasta & "\ini\" & tabv & "\" & vgauge & ".qmemo"
                Dim sr As StreamReader = New StreamReader(vcaminho, System.Text.Encoding.Default)

                MemoEdit1.Text = ""
                Do While sr.Peek() <> -1

                    ' No line breaks are kept here: lines "a" and "b" become " a b" in MemoEdit1.
                    MemoEdit1.Text = MemoEdit1.Text & " " & sr.ReadLine()
                Loop
                sr.Close()
            Else
                If vvstring <> "" Then
                    MemoEdit1.Text = vvstring
                End If
            End If


            vvstring = INIRead(vpath, vgauge, "height", "", False, False)
            If vvstring <> "" Then
                ' Val takes the leading number, so "250px" gives 250 and text with no leading
                ' number gives 0; a missing key falls back to 200.
                TextBox10.Text = Val(vvstring)
            Else
                TextBox10.Text = 200
            End If
            TextBox5.Text = INIRead(vpath, vgauge, "vleft", "", False, False)
            TextBox6.Text = INIRead(vpath, vgauge, "vtop", "", False, False)



            TextBox21.Text = INIRead(vpath, vgauge, "1contador", "", False, False)
            TextBox22.Text = INIRead(vpath, vgauge, "2contador", "", False, False)
            TextBox23.Text = INIRead(vpath, vgauge, "3contador", "", False, False)


            TextBox7.Text = INIRead(vpath, vgauge, "nomeinterno", "", False, False)
            TextBox8.Text = INIRead(vpath, vgauge, "nomevisivel", "", False, False)
            ComboBox1.Text = INIRead(vpath, vgauge, "periodochave", "", False, False)
            ComboBox19.Text = INIRead(vpath, vgauge, "campoacum", "", False, False)
            ComboBox2.Text = INIRead(vpath, vgauge, "borda", "", False, False)

            ComboBox16.Text = INIRead(vpath, vgauge, "frank", "", False, False)

            TextBox13.Text = INIRead(vpath, vgauge, "topn", "", False, False)
            TextBox19.Text = INIRead(vpath, vgauge, "nomecont", "", False, False)
            TextBox20.Text = INIRead(vpath, vgauge, "nomeqtd", "", False, False)
            TextBox14.Text = INIRead(vpath, vgauge, "passar", "", False, False)
            TextBox15.Text = INIRead(vpath, vgauge, "passar_caminho", "", False, False)

            ' These two sizes default to 200 when the key is absent.
            TextBox16.Text = INIRead(vpath, vgauge, "lfcus", "200", False, False)
            TextBox17.Text = INIRead(vpath, vgauge, "afcus", "200", False, False)

            CheckBox17.Checked = INIRead(vpath, vgauge, "franko", "False", False, False)
            CheckBox27.Checked = INIRead(vpath, vgauge, "topoutros", "False", False, False)

            ComboBox3.Text = INIRead(vpath, vgauge, "estilo", "", False, False)
            ComboBox17.Text = INIRead(vpath, vgauge, "tipoconex", "", False, False)

            CheckBox20.Checked = True
            If CheckBox20.Checked = False Then
                If Trim(TextBox7.Text) <> "" Then
                    CheckBox20.Checked = True
                End If
            End If

            checa()
            vvstring = INIRead(vpath, vgauge, "width", "", False, False)
            If vvstring <> "" Then
                TextBox9.Text = Val(vvstring)
            Else
                TextBox9.Text = 400
            End If

            TextBox2.Text = INIRead(vpath, vgauge, "title", "", False, False)

            TextBox18.Text = INIRead(vpath, vgauge, "id", "", False, False)

            TextBox3.Text = INIRead(vpath, vgauge, "conexao", "", False, False)
            carrega()
            ' Only the exact value "nao" (also the default) leaves vcheia unchecked; any other
            ' stored text checks it.
            If INIRead(vpath, vgauge, "vcheia", "nao", False, False) = "nao" Then
                vcheia.Checked = False
            Else
                vcheia.Checked = True
            End If

            ' These keys work the other way round: a box is checked only when the value is exactly
            ' "sim", so a missing key leaves it unchecked.
            If INIRead(vpath, vgauge, "mtotais", "nao", False, False) <> "sim" Then
                mtotais.Checked = False
            Else
                mtotais.Checked = True
            End If
            If INIRead(vpath, vgauge, "mtotaisl", "nao", False, False) <> "sim" Then
                CheckBox7.Checked = False
            Else
                CheckBox7.Checked = True
            End If
            If INIRead(vpath, vgauge, "cabecalhos", "nao", False, False) <> "sim" Then
                CheckBox5.Checked = False
            Else
                CheckBox5.Checked = True
            End If
            CheckBox6.Checked = Trim(INIRead(vpath, vgauge, "bloquear", "False", False, False))
            ' These three settings come from the project-level file spath, section projeto, not
            ' from the widget's layout.ini.
            TextBox12.Text = Trim(INIRead(spath, projeto, "nodatapoint", "", False, False))
            TextBox4.Text = Trim(INIRead(spath, projeto, "caminhorede", "", False, False))
            TextBox24.Text = Trim(INIRead(spath, projeto, "video_cubo", "", False, False))
            ' otimizar defaults to "sim", so when the key is missing CheckBox1 starts checked.
            If INIRead(vpath, vgauge, "otimizar", "sim", False, False) <> "sim" Then
                CheckBox1.Checked = False
            Else
                CheckBox1.Checked = True
            End If
            If INIRead(vpath, vgauge, "nsalvarcenario", "", False, False) <> "sim" Then
                CheckBox4.Checked = False
            Else
                CheckBox4.Checked = True
            End If
            ' This call passes no default or flags, so INIRead's own optional-argument defaults
            ' apply.
            If INIRead(vpath, vgauge, "salvarfiltros") <> "sim" Then
                CheckBox2.Checked = False
            Else
                CheckBox2.Checked = True
            End If

            ' Several keys are read a second time with Trim. Spaces around a stored "True" or
            ' "False" then do not break the Boolean conversion, and this later value is the one
            ' that stays.
            CheckBox9.Checked = Trim(INIRead(vpath, vgauge, "sordenar", "False", False, False))
            CheckBox10.Checked = Trim(INIRead(vpath, vgauge, "negative", "False", False, False))
            CheckBox35.Checked = Trim(INIRead(vpath, vgauge, "logincenario", "False", False, False))
            CheckBox24.Checked = Trim(INIRead(vpath, vgauge, "admexcluir", "False", False, False))

            CheckBox25.Checked = Trim(INIRead(vpath, vgauge, "salvarpadrao", "False", False, False))
            CheckBox21.Checked = Trim(INIRead(vpath, vgauge, "esconderfil", "False", False, False))
            CheckBox13.Checked = Trim(INIRead(vpath, vgauge, "gerarcubo", "False", False, False))
            CheckBox59.Checked = Trim(INIRead(vpath, vgauge, "sgerarcubo", "False", False, False))
            CheckBox18.Checked = Trim(INIRead(vpath, vgauge, "volumes", "False", False, False))
            CheckBox15.Checked = Trim(INIRead(vpath, vgauge, "nototals", "False", False, False))

            CheckBox16.Checked = Trim(INIRead(vpath, vgauge, "contadores", "False", False, False))

            CheckBox22.Checked = Trim(INIRead(vpath, vgauge, "contador1", "False", False, False))
            CheckBox23.Checked = Trim(INIRead(vpath, vgauge, "contador2", "False", False, False))
            CheckBox33.Checked = Trim(INIRead(vpath, vgauge, "contador3", "False", False, False))

            CheckBox56.Checked = Trim(INIRead(vpath, vgauge, "contador1v", "False", False, False))
            CheckBox55.Checked = Trim(INIRead(vpath, vgauge, "contador2v", "False", False, False))
            CheckBox34.Checked = Trim(INIRead(vpath, vgauge, "contador3v", "False", False, False))

            CheckBox41.Checked = Trim(INIRead(vpath, vgauge, "mfiltro", "True", False, False))
            CheckBox26.Checked = Trim(INIRead(vpath, vgauge, "fieldslist", "False", False, False))
            CheckBox28.Checked = Trim(INIRead(vpath, vgauge, "fieldslistfora", "False", False, False))

            CheckBox43.Checked = Trim(INIRead(vpath, vgauge, "deventos", "False", False, False))

            CheckBox19.Checked = Trim(INIRead(vpath, vgauge, "smenu", "False", False, False))

            CheckBox12.Checked = Trim(INIRead(vpath, vgauge, "subtotals", "False", False, False))
            ' resume defaults to "sim", so CheckBox3 is checked unless another value is stored.
            If INIRead(vpath, vgauge, "resume", "sim", False, False) <> "sim" Then
                CheckBox3.Checked = False
            Else
                CheckBox3.Checked = True
            End If

            qfonte()

        Catch vErro As Exception
            ' Any error in the settings block is shown once, and loading goes on with the ODBC and
            ' grid steps below.
            MessageBox.Show(Form.ActiveForm, vErro.Message)
        End Try

        ' vcarrega is set after the settings block whether or not that block failed.
        vcarrega = True
        Dim vstring = form1.repq(INIRead(vpath, vgauge, "value", "", False, False))

        ' This memo read checks File.Exists first, so a missing .memo file leaves vstring as the
        ' repq result instead of throwing.
        If InStr(LCase(vstring), "_memo") > 0 Then
            Dim vcaminho = Application.StartupPath & "\" & pasta & "\ini\" & tabv & "\" & vgauge & ".memo"
            If File.Exists(vcaminho) Then
                Dim sr As StreamReader = New StreamReader(vcaminho, System.Text.Encoding.Default)
                vstring = ""
                Do While sr.Peek() <> -1
                    vstring = vstring & " " & sr.ReadLine()
                Loop
                sr.Close()
            End If
        End If
        ' Replace is case-sensitive and swaps every literal "path" in the project's ODBC string
        ' for the startup folder, e.g. "Dbq=path\x.mdb" becomes "Dbq=<startup>\x.mdb", before
        ' form1.pparceiro processes it.
        xstring = form1.pparceiro(INIRead(spath, projeto, "stringODBC", "", False, False).Replace("path", Application.StartupPath), "")


        ' A project-level odbc.txt takes precedence over the cube's own; only its first line is
        ' loaded into TextBox11.
        Dim spath1 = form1.caminhocubo & "\" & TextBox7.Text & "\odbc.txt"
        If File.Exists(Application.StartupPath & "\" & projeto & "\odbc.txt") Then
            spath1 = Application.StartupPath & "\" & projeto & "\odbc.txt"
        End If
        If File.Exists(spath1) Then
            Dim sr As StreamReader = New StreamReader(spath1, System.Text.Encoding.Default)
            TextBox11.Text = sr.ReadLine()
            sr.Close()
        End If

        If True = True Or Trim(TextBox7.Text) <> "" Then
            monta_grid()
            Dim spath = form1.caminhocubo & "\" & TextBox7.Text & "\facts.txt"
            Dim spath2 = form1.caminhocubo & "\" & TextBox7.Text & "\dimension.txt"
            If Trim(TextBox7.Text) = "" Then
                ' Without a cube name the dimension list is the widget's own
                ' <vgauge>_dimension.ini, whose fields are separated by semicolons.
                spath2 = Application.StartupPath & "\" & pasta & "\ini\" & tabv & "\" & vgauge & "_dimension.ini"
            End If
            ' valorlinha holds a pipe-separated list of value names, e.g. "Vendas|Custo"; a value
            ' found in it is typed "ValorLinha" instead of "Valor".
            Dim svalorlinha = Trim(INIRead(vpath, vgauge, "valorlinha", "", False, False))
            If File.Exists(spath2) Then
                Using sr As StreamReader = New StreamReader(spath2, System.Text.Encoding.Default)
                Dim st, st1 As String
                Do While sr.Peek() <> -1
                    st = sr.ReadLine()
                    If Trim(st) <> "" Then
                        ' The line is split on commas first and re-split on semicolons in
                        ' per-widget mode, so xsplit(0), the field name, is correct in both
                        ' layouts.
                        Dim xsplit = Split(st, ",")
                        If Trim(TextBox7.Text) = "" Then
                            xsplit = Split(st, ";")
                        End If
                        ' A non-empty result from acha_valor is taken as this field's value
                        ' definition and is split with the same separator as the line.
                        st1 = acha_valor(Trim(xsplit(0)), "")
                        Dim tipo = "Texto"
                        Dim others = ""
                        Dim comp = ""
                        Dim xid = "False"
                        Dim cust = "False"
                        Dim tcusto = ""
                        Dim contc = "False"
                        Dim tconta = "False"
                        If st1 <> "" Then
                            Dim xsplit1 As String()
                            If Trim(TextBox7.Text) = "" Then
                                xsplit1 = Split(st1, ";")
                            Else
                                xsplit1 = Split(st1, ",")
                            End If
                            tipo = "Valor"
                            Dim achvalorlinha = False
                            Dim zsplit = Split(svalorlinha, "|")
                            ' Names are compared after Trim and must match exactly, with case
                            ' counting.
                            For i = 0 To UBound(zsplit)
                                If Trim(zsplit(i)) = Trim(xsplit1(0)) Then
                                    achvalorlinha = True
                                    Exit For
                                End If
                            Next
                            If achvalorlinha = True Then tipo = "ValorLinha"
                            ' Only plain "Valor" fields are offered in ComboBox16; "ValorLinha"
                            ' fields are left out.
                            If tipo = "Valor" Then ComboBox16.Items.Add(Trim(xsplit1(0)))
                            Dim subtot As String = ""
                            Dim n1 = 0
                            Dim n2 = 0
                            ' In per-widget mode comp is field 1, read once the split has at least
                            ' 2 fields. In cube mode it is field 5, read after the split has at
                            ' least 6 fields.
                            If Trim(TextBox7.Text) = "" Then
                                n1 = 1
                                n2 = 0
                            Else
                                n1 = 4
                                n2 = 4
                            End If
                            ' In cube mode the value definition needs at least five fields for
                            ' subtot; in per-widget mode subtot stays empty.
                            If UBound(xsplit1) >= n1 And Trim(TextBox7.Text) <> "" Then
                                subtot = Trim(xsplit1(4))
                            End If
                            If UBound(xsplit1) >= n2 + 1 Then
                                comp = Trim(xsplit1(n2 + 1))
                            End If
                            ' In per-widget mode field 2 of the value definition is the starting
                            ' xid; the dimension line's field 11 can override it below.
                            If UBound(xsplit1) >= 2 And Trim(TextBox7.Text) = "" Then
                                xid = Trim(xsplit1(2))
                            End If

                            ' Only an exact "S" becomes "Valor visivel"; any other flag becomes
                            ' empty.
                            If subtot = "S" Then
                                subtot = "Valor visivel"
                            Else
                                subtot = ""
                            End If
                            If Trim(TextBox7.Text) <> "" Then
                                ' Cube mode expects a fourth field in the value definition. This
                                ' index sits outside the Try, so a shorter definition throws out
                                ' of the load.
                                others = xsplit1(3)

                                Try

                                    ' A value row has eight cells: name, aggregator, type, comp,
                                    ' "False", empty, subtotal text and "N".
                                    Dim c = {Trim(xsplit(0)), others, tipo, comp, "False", "", subtot, "N"}
                                    GridView1.Rows.Add(c)
                                Catch ex As Exception

                                End Try
                            End If
                        End If
                        Dim linha As String
                        Dim vvisivel As String
                        Dim drill1 As String
                        Dim xacumulativo1 As String
                        Dim tono1 As String
                        Dim vpadrao1 As String
                        Dim xposicao1 As String
                        Dim vcor1 As String
                        Dim texto1 As String
                        ' These defaults are lowercase "false". Per-widget rows turn blanks into
                        ' "False", while cube rows use only some of these variables.
                        linha = st
                        vvisivel = "false"
                        drill1 = ""
                        xacumulativo1 = "false"
                        tono1 = "false"
                        vpadrao1 = "false"
                        xposicao1 = "false"
                        vcor1 = "false"
                        texto1 = ""
                        vvisivel = ""
                        ' linha is the whole line, which the blank check above has already ruled
                        ' out. So every line also gets a dimension row here, and in cube mode a
                        ' line found by acha_valor ends up with two rows in GridView1.
                        If linha <> "" Then
                            ' A line with a tenth field equal to "Data" marks a date dimension.
                            ' Per-widget mode can still replace tipo from the same field below.
                            If UBound(xsplit) >= 9 Then
                                If Trim(xsplit(9)) = "Data" Then tipo = xsplit(9)
                            End If
                            ' Every dimension name becomes a choice for the period key in
                            ' ComboBox1.
                            ComboBox1.Items.Add(Trim(xsplit(0)))
                            Dim xsplit4 As String()
                            If Trim(TextBox7.Text) = "" Then
                                xsplit4 = Split(linha, ";")
                            Else
                                xsplit4 = Split(linha, ",")
                            End If

                            ' Field 1 is always read, so each dimension line needs at least one
                            ' separator.
                            others = xsplit4(1)
                            If Trim(TextBox7.Text) = "" Then

                                If UBound(xsplit4) >= 2 Then
                                    vvisivel = Trim(xsplit4(2))

                                End If
                                If UBound(xsplit4) >= 3 Then drill1 = Trim(xsplit4(3))
                                If UBound(xsplit4) >= 4 Then xacumulativo1 = Trim(xsplit4(4))
                                If UBound(xsplit4) >= 5 Then tono1 = Trim(xsplit4(5))
                                If UBound(xsplit4) >= 6 Then vpadrao1 = Trim(xsplit4(6))
                                If UBound(xsplit4) >= 7 Then xposicao1 = Trim(xsplit4(7))
                                If UBound(xsplit4) >= 8 Then vcor1 = Trim(xsplit4(8))
                                ' In per-widget mode field 9 replaces tipo whatever it holds,
                                ' including a "Valor" type found above.
                                If UBound(xsplit4) >= 9 Then tipo = Trim(xsplit4(9))
                                If UBound(xsplit4) >= 10 Then texto1 = Trim(xsplit4(10))
                                If UBound(xsplit4) >= 11 Then xid = Trim(xsplit4(11))
                                If UBound(xsplit4) >= 12 Then cust = Trim(xsplit4(12))
                                If UBound(xsplit4) >= 13 Then tcusto = Trim(xsplit4(13))
                                If UBound(xsplit4) >= 14 Then contc = Trim(xsplit4(14))
                                If UBound(xsplit4) >= 15 Then tconta = Trim(xsplit4(15))
                                ' Blank flags are stored as "False", so every boolean cell in the
                                ' row holds "True" or "False" text rather than an empty string.
                                If Trim(xid) = "" Then xid = "False"
                                If Trim(cust) = "" Then cust = "False"
                                If Trim(contc) = "" Then contc = "False"
                                If Trim(tconta) = "" Then tconta = "False"
                                ' Both the short "S" and the literal "True" count as visible, so
                                ' "S" gives "True" and "N" or blank give "False".
                                If Trim(vvisivel) = "S" Or vvisivel = "True" Then
                                    vvisivel = "True"
                                Else
                                    vvisivel = "False"
                                End If
                                If Trim(xacumulativo1) = "" Then xacumulativo1 = "False"
                                If Trim(tono1) = "" Then tono1 = "False"
                                If Trim(vpadrao1) = "" Then vpadrao1 = "False"
                                If Trim(xposicao1) = "" Then xposicao1 = "False"
                                If Trim(vcor1) = "" Then vcor1 = "False"
                                ' A per-widget row fills nineteen cells; the two empty strings
                                ' after vcor1 are not read from the file.
                                Dim c = {Trim(xsplit(0)), others, tipo, comp, vvisivel, drill1, xacumulativo1, tono1, vpadrao1, xposicao1, vcor1, "", "", texto1, xid, cust, tcusto, contc, tconta}
                                GridView1.Rows.Add(c)

                            Else
                                Dim fmostrar As String = ""
                                Dim vformatacao As String = "N"
                                Dim vform1 As String = "Soma"
                                vvisivel = ""

                                ' Cube dimension field map: 2 is placement, 4 formatting, 5 drill,
                                ' 6 visibility and 7 aggregation. Fields are read only when the
                                ' line is long enough.
                                If UBound(xsplit4) >= 2 Then fmostrar = Trim(xsplit4(2))
                                If UBound(xsplit4) >= 5 Then drill1 = Trim(xsplit4(5))
                                If UBound(xsplit4) >= 4 Then vformatacao = Trim(xsplit4(4))
                                If UBound(xsplit4) >= 6 Then vvisivel = Trim(xsplit4(6))
                                If UBound(xsplit4) >= 7 Then vform1 = Trim(xsplit4(7))
                                ' A blank aggregation falls back to "Soma", the same as when field
                                ' 7 is absent.
                                If Trim(vform1) = "" Then vform1 = "Soma"
                                ' Formatting becomes a plain "S" or "N" flag: blank or "False"
                                ' gives "N" and any other text gives "S".
                                If Trim(vformatacao) = "" Or vformatacao = "False" Then
                                    vformatacao = "N"
                                Else
                                    vformatacao = "S"
                                End If

                                If Trim(vvisivel) = "S" Or vvisivel = "True" Then
                                    vvisivel = "True"
                                Else
                                    vvisivel = "False"
                                End If

                                ' Placement codes: "0" is "Linha", "1" is "Coluna", and anything
                                ' else, including a missing field, is "Fora do cubo".
                                If fmostrar = "0" Then
                                    fmostrar = "Linha"
                                ElseIf fmostrar = "1" Then
                                    fmostrar = "Coluna"
                                Else
                                    fmostrar = "Fora do cubo"
                                End If

                                Try
                                    ' The cube dimension row has nine cells; Rows.Add errors are
                                    ' ignored, so a bad row is dropped without a message.
                                    Dim c = {Trim(xsplit(0)), others, tipo, comp, vvisivel, drill1, fmostrar, vformatacao, vform1}

                                    GridView1.Rows.Add(c)
                                Catch ex As Exception

                                End Try


                            End If


                        End If

                    End If
                Loop
                End Using

            End If


            ' Filters and facts exist only for a named cube; per-widget mode gets its rows from
            ' the dimension file alone.
            If Trim(TextBox7.Text) <> "" Then
                Dim spath1filtros = form1.caminhocubo & "\" & TextBox7.Text & "\filtros.txt"
                If File.Exists(spath1filtros) Then
                    Using sr As StreamReader = New StreamReader(spath1filtros, System.Text.Encoding.Default)
                    Do While sr.Peek() <> -1
                        Dim st = sr.ReadLine()
                        Dim xsplit = Split(st, ",")

                        ' Blank lines are skipped, but every other filter line must have at least
                        ' three comma-separated fields, because all three are read.
                        If Trim(st) <> "" Then
                            ' A blank third field is stored as "False", e.g. "Loja,Nome," adds the
                            ' row {"Loja", "Nome", "False"}.
                            Dim c = {Trim(xsplit(0)), Trim(xsplit(1)), CStr(IIf(Trim(xsplit(2)) = "", "False", Trim(xsplit(2))))}
                            Gridfil.Rows.Add(c)
                        End If
                    Loop
                    End Using
                End If
                ' Each fact line can add up to two rows: a value row when acha_valor knows the
                ' name and a dimension row when acha_dim does.
                If File.Exists(spath) Then
                    Dim sr As StreamReader = New StreamReader(spath, System.Text.Encoding.Default)
                    Do While sr.Peek() <> -1
                        Dim sline = sr.ReadLine()
                        If Trim(sline) <> "" Then
                            Dim xsplit = Split(sline, ",")
                            Dim xvalorlinha As String = acha_valor(Trim(xsplit(0)), "")
                            Dim tipo = "Texto"
                            Dim xagregador = ""
                            Dim drill = ""
                            If xvalorlinha <> "" Then
                                Dim xsplit1 As String()
                                If Trim(TextBox7.Text) = "" Then
                                    xsplit1 = Split(xvalorlinha, ";")
                                Else
                                    xsplit1 = Split(xvalorlinha, ",")
                                End If
                                tipo = "Valor"
                                Dim achvalorlinha = False
                                Dim zsplit = Split(svalorlinha, "|")
                                For i = 0 To UBound(zsplit)
                                    If Trim(zsplit(i)) = Trim(xsplit1(0)) Then
                                        achvalorlinha = True
                                        Exit For
                                    End If
                                Next
                                If achvalorlinha = True Then tipo = "ValorLinha"

                                ' Plain values feed both ComboBox16 and the accumulation field
                                ' picker ComboBox19.
                                If tipo = "Valor" Then
                                    ComboBox16.Items.Add(Trim(xsplit1(0)))
                                    ComboBox19.Items.Add(Trim(xsplit1(0)))
                                End If

                                Dim subtot As String = ""
                                ' The value definition must have a fourth field for the
                                ' aggregator; subtotal and drill are read only when fields 4 and 5
                                ' exist.
                                xagregador = xsplit1(3)

                                If UBound(xsplit1) >= 4 Then subtot = Trim(xsplit1(4))

                                If UBound(xsplit1) >= 5 Then drill = Trim(xsplit1(5))
                                If subtot = "S" Then
                                    subtot = "Valor visivel"
                                Else
                                    subtot = ""
                                End If
                                Try
                                    ' Here the drill value goes in the fourth cell, where
                                    ' dimension-file rows keep comp.
                                    Dim c = {Trim(xsplit(0)), xagregador, tipo, drill, "False", "", subtot, "N"}
                                    GridView1.Rows.Add(c)
                                Catch ex As Exception

                                End Try
                            End If
                            ' drill keeps its value from the value step above, so a name found by
                            ' both lookups passes its drill into the dimension row too.
                            Dim xdim, vvisivel7, vtono1 As String
                            xdim = acha_dim(Trim(xsplit(0)), "")
                            vvisivel7 = "false"
                            vtono1 = ""
                            vvisivel7 = ""
                            If xdim <> "" Then
                                ComboBox1.Items.Add(Trim(xsplit(0)))
                                Dim xsplit4 As String()
                                If Trim(TextBox7.Text) = "" Then
                                    xsplit4 = Split(xdim, ";")
                                Else
                                    xsplit4 = Split(xdim, ",")
                                End If

                                ' The aggregator cell is taken from field 1 of the dimension
                                ' definition, replacing any value-step aggregator.
                                xagregador = xsplit4(1)
                                Dim texto As String = ""
                                Dim vfo As String = "N"
                                Dim t As String = ""
                                ' Fact dimension field map: 2 is placement, 4 formatting, 5 vtono1
                                ' and 7 t; the same placement and S/N rules as the dimension file
                                ' apply.
                                If UBound(xsplit4) >= 2 Then texto = Trim(xsplit4(2))
                                If UBound(xsplit4) >= 5 Then vtono1 = Trim(xsplit4(5))
                                If UBound(xsplit4) >= 4 Then vfo = Trim(xsplit4(4))
                                If UBound(xsplit4) >= 7 Then t = Trim(xsplit4(7))
                                If Trim(vfo) = "" Or vfo = "False" Then
                                    vfo = "N"
                                Else
                                    vfo = "S"
                                End If

                                If texto = "0" Then
                                    texto = "Linha"
                                ElseIf texto = "1" Then
                                    texto = "Coluna"
                                Else
                                    texto = "Fora do cubo"
                                End If

                                Try
                                    ' vvisivel7 is always empty here, so fact-based dimension rows
                                    ' start with a blank visibility cell.
                                    Dim c = {Trim(xsplit(0)), xagregador, tipo, drill, vvisivel7, vtono1, texto, vfo, t}

                                    GridView1.Rows.Add(c)
                                Catch ex As Exception

                                End Try

                            End If
                        End If
                    Loop
                    sr.Close()
                End If

            End If
        End If
        ' inicial is cleared only after every grid has been filled.
        inicial = False
        Dim spath2df = ""
        ' Formulas follow the same two layouts: the cube's formula.txt, or the widget's
        ' <vgauge>_formula.ini.
        If Trim(TextBox7.Text) <> "" Then
            spath2df = form1.caminhocubo & "\" & TextBox7.Text & "\formula.txt"
        Else
            spath2df = Application.StartupPath & "\" & pasta & "\ini\" & tabv & "\" & vgauge & "_formula.ini"
        End If
        If File.Exists(spath2df) Then
            Dim sr As StreamReader = New StreamReader(spath2df, System.Text.Encoding.Default)
            Dim st As String = ""
            Do While sr.Peek() <> -1
                st = sr.ReadLine()
                If Trim(st) <> "" Then
                    ' Formula lines are always split on commas, even in per-widget mode.
                    Dim xsplit = Split(st, ",")

                    Dim vform1 As String = ""
                    Dim texto As String = ""
                    Dim vdecimais As String = ""
                    ' A missing or blank field 4 defaults to "2"; fields 5 and 6 stay empty when
                    ' absent.
                    If UBound(xsplit) >= 4 Then vform1 = Trim(xsplit(4))
                    If Trim(vform1) = "" Then
                        vform1 = "2"
                    End If
                    If UBound(xsplit) >= 5 Then texto = Trim(xsplit(5))
                    If UBound(xsplit) >= 6 Then vdecimais = Trim(xsplit(6))
                    ' In cube mode formulas of type "Acumulado" are skipped; per-widget mode keeps
                    ' them.
                    If Not (Trim(TextBox7.Text) <> "" And Trim(xsplit(2)) = "Acumulado") Then
                        Dim c2 = {Trim(xsplit(1)), Trim(xsplit(2)), vform1, texto, vdecimais}
                        ' Mono throws on values beyond the grid's columns (cube mode has three); .NET drops them.
                        GridView2.Rows.Add(c2.Take(GridView2.Columns.Count).ToArray())
                    End If
                End If
            Loop
            sr.Close()
        End If
    End Sub
End Class
