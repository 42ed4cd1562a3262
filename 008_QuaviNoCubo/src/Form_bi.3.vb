' Saves the settings of the element named by vgauge that is being edited in this form, and returns
' True unless a check fails. Control values go to INI keys under the vgauge section, spread over
' three targets: the selected tab's layout.ini (vArq), vPath, and pconfig under the projeto
' section. Free-text boxes and grid rows go to plain text files. When TextBox7 holds a name, the
' grids are written as text files in a folder under form1.caminhocubo; otherwise they are written
' as per-element .ini files in the tab folder. Every write comes before the checks, so a False
' result still leaves all the files written.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository.DateRangeEditSettings
Imports System.Drawing.Drawing2D
Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns False only for a missing name in TextBox8, no visible value field, or no row/column
    ''' field. Exceptions from file or directory calls are not caught and reach the caller.
    ''' </summary>
    Function salva_chart() As Boolean

        ' Assumed to succeed; only the three validation exits below change the result.
        salva_chart = True
        ' Always built from the selected tab index plus one, so the first tab maps to folder
        ' Tabpage1. It may differ from vpage, which is computed below.
        Dim vArq As String = Application.StartupPath & "\" & pasta & "\ini\" & "Tabpage" & (form1.TabControl1.SelectedTabPageIndex + 1) & "\" & "layout.ini"


        ' Both keys store a fixed text built from the section name (for section g1, "g1_memo" and
        ' "g1_qmemo"), not the memo contents.
        INI.INIWrite(vArq, vgauge, "value", vgauge & "_memo", False)


        INI.INIWrite(vArq, vgauge, "qdic", vgauge & "_qmemo", False)

        ' Trim turns the integer into text, so the second tab (index 1) gives "Tabpage2".
        Dim vpage As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try

            ' Any exception here leaves vpage at the selected-tab folder.
            Dim vtb As Integer = Trim(form1.acha_tabn(tabp.Text))

            ' Only a positive result overrides the default. If acha_tabn returns 3 while the
            ' second tab is selected, the memo, backup and grid files go to Tabpage3, but the vArq
            ' keys still go to Tabpage2.
            If vtb > 0 Then
                vpage = "Tabpage" & Trim(vtb)

            End If

        Catch ex As Exception

        End Try
        ' The file is overwritten each save in the system default encoding. WriteLine adds a
        ' trailing line break after the text.
        Dim vlayo As String = Application.StartupPath & "\" & pasta & "\ini\" & vpage & "\" & vgauge & ".memo"
        Dim IO As New StreamWriter(vlayo, False, System.Text.Encoding.Default)
        IO.WriteLine(TextBox1.Text)
        IO.Close()

        ' Same overwrite rule as the .memo file, but holding MemoEdit1's text.
        Dim vlayo1 As String = Application.StartupPath & "\" & pasta & "\ini\" & vpage & "\" & vgauge & ".qmemo"
        Dim IO1 As New StreamWriter(vlayo1, False, System.Text.Encoding.Default)
        IO1.WriteLine(MemoEdit1.Text)
        IO1.Close()

        ' These appearance and feature keys go to vPath, not vArq. Check boxes pass their Checked
        ' Boolean directly rather than a sim/nao word.
        INI.INIWrite(vPath, vgauge, "fontefore_cell", ComboBox5.Text, False)
        INI.INIWrite(vPath, vgauge, "fonteback_cell", ComboBox4.Text, False)
        INI.INIWrite(vPath, vgauge, "fontename_cell", ComboBox7.Text, False)
        INI.INIWrite(vPath, vgauge, "fontefore_header", ComboBox9.Text, False)
        INI.INIWrite(vPath, vgauge, "fonteback_header", ComboBox6.Text, False)
        INI.INIWrite(vPath, vgauge, "fontename_header", ComboBox8.Text, False)
        INI.INIWrite(vPath, vgauge, "fontefore_fieldheader", ComboBox12.Text, False)
        INI.INIWrite(vPath, vgauge, "fonteback_fieldheader", ComboBox10.Text, False)
        INI.INIWrite(vPath, vgauge, "fontename_fieldheader", ComboBox11.Text, False)
        INI.INIWrite(vPath, vgauge, "checkbox44", CheckBox44.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox45", CheckBox45.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox46", CheckBox46.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox47", CheckBox47.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox48", CheckBox48.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox49", CheckBox49.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox50", CheckBox50.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox51", CheckBox51.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox52", CheckBox52.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox53", CheckBox53.Checked, False)
        INI.INIWrite(vPath, vgauge, "checkbox54", CheckBox54.Checked, False)
        INI.INIWrite(vPath, vgauge, "fontefore_valueheader", ComboBox15.Text, False)
        INI.INIWrite(vPath, vgauge, "fonteback_valueheader", ComboBox13.Text, False)
        INI.INIWrite(vPath, vgauge, "fontename_valueheader", ComboBox14.Text, False)
        INI.INIWrite(vPath, vgauge, "fontebold_valueheader", CheckBox8.Checked, False)
        INI.INIWrite(vPath, vgauge, "fontebold_totais", CheckBox14.Checked, False)
        INI.INIWrite(vPath, vgauge, "fontecenter_valueheader", CheckBox11.Checked, False)
        INI.INIWrite(vPath, vgauge, "gerarcubo", CheckBox13.Checked, False)
        INI.INIWrite(vPath, vgauge, "sgerarcubo", CheckBox59.Checked, False)

        INI.INIWrite(vPath, vgauge, "volumes", CheckBox18.Checked, False)
        INI.INIWrite(vPath, vgauge, "nototals", CheckBox15.Checked, False)
        INI.INIWrite(vPath, vgauge, "contadores", CheckBox16.Checked, False)
        INI.INIWrite(vPath, vgauge, "contador1", CheckBox22.Checked, False)
        INI.INIWrite(vPath, vgauge, "contador2", CheckBox23.Checked, False)
        INI.INIWrite(vPath, vgauge, "contador3", CheckBox33.Checked, False)

        INI.INIWrite(vPath, vgauge, "contador1v", CheckBox56.Checked, False)
        INI.INIWrite(vPath, vgauge, "contador2v", CheckBox55.Checked, False)
        INI.INIWrite(vPath, vgauge, "contador3v", CheckBox34.Checked, False)
        INI.INIWrite(vPath, vgauge, "mfiltro", CheckBox41.Checked, False)
        INI.INIWrite(vPath, vgauge, "fieldslist", CheckBox26.Checked, False)
        INI.INIWrite(vPath, vgauge, "fieldslistfora", CheckBox28.Checked, False)
        INI.INIWrite(vPath, vgauge, "deventos", CheckBox43.Checked, False)

        INI.INIWrite(vPath, vgauge, "passar_param1", CheckBox29.Checked, False)
        INI.INIWrite(vPath, vgauge, "passar_param2", CheckBox30.Checked, False)
        INI.INIWrite(vPath, vgauge, "passar_param3", CheckBox31.Checked, False)
        INI.INIWrite(vPath, vgauge, "passar_param4", CheckBox32.Checked, False)

        INI.INIWrite(vPath, vgauge, "smenu", CheckBox19.Checked, False)

        INI.INIWrite(vPath, vgauge, "tendencianao", CheckBox36.Checked, False)
        INI.INIWrite(vPath, vgauge, "correlacaonao", CheckBox37.Checked, False)
        INI.INIWrite(vPath, vgauge, "tutorialnao", CheckBox38.Checked, False)
        INI.INIWrite(vPath, vgauge, "treeviewnao", CheckBox39.Checked, False)
        INI.INIWrite(vPath, vgauge, "cemvermelho", CheckBox42.Checked, False)
        INI.INIWrite(vPath, vgauge, "graficonao", CheckBox40.Checked, False)

        INI.INIWrite(vPath, vgauge, "fontesize_cell", tbcfonte.Text, False)
        INI.INIWrite(vPath, vgauge, "fontesize_header", tbcfonte1.Text, False)
        INI.INIWrite(vPath, vgauge, "fontesize_fieldheader", tbcfonte2.Text, False)
        INI.INIWrite(vPath, vgauge, "fontesize_valueheader", tbcfonte3.Text, False)

        ' Position, size, title and naming keys belong to the tab layout file vArq, not vPath.
        INI.INIWrite(vArq, vgauge, "height", TextBox10.Text, False)
        INI.INIWrite(vArq, vgauge, "width", TextBox9.Text, False)
        INI.INIWrite(vArq, vgauge, "vleft", TextBox5.Text, False)
        INI.INIWrite(vArq, vgauge, "vtop", TextBox6.Text, False)
        INI.INIWrite(vArq, vgauge, "title", TextBox2.Text, False)
        INI.INIWrite(vArq, vgauge, "id", TextBox18.Text, False)
        ' Breaks the layout-file run: this key goes to vPath like the appearance settings.
        INI.INIWrite(vPath, vgauge, "conexao", TextBox3.Text, False)

        INI.INIWrite(vArq, vgauge, "nomeinterno", TextBox7.Text, False)
        INI.INIWrite(vArq, vgauge, "nomevisivel", TextBox8.Text, False)

        INI.INIWrite(vPath, vgauge, "1contador", TextBox21.Text, False)
        INI.INIWrite(vPath, vgauge, "2contador", TextBox22.Text, False)
        INI.INIWrite(vPath, vgauge, "3contador", TextBox23.Text, False)
        INI.INIWrite(vArq, vgauge, "periodochave", ComboBox1.Text, False)
        INI.INIWrite(vArq, vgauge, "campoacum", ComboBox19.Text, False)
        INI.INIWrite(vArq, vgauge, "borda", ComboBox2.Text, False)
        INI.INIWrite(vArq, vgauge, "frank", ComboBox16.Text, False)
        INI.INIWrite(vArq, vgauge, "franko", CheckBox17.Checked, False)
        INI.INIWrite(vArq, vgauge, "topoutros", CheckBox27.Checked, False)
        INI.INIWrite(vArq, vgauge, "topn", TextBox13.Text, False)
        INI.INIWrite(vArq, vgauge, "nomecont", TextBox19.Text, False)
        INI.INIWrite(vArq, vgauge, "nomeqtd", TextBox20.Text, False)

        INI.INIWrite(vArq, vgauge, "passar", TextBox14.Text, False)
        INI.INIWrite(vArq, vgauge, "lfcus", TextBox16.Text, False)
        INI.INIWrite(vArq, vgauge, "afcus", TextBox17.Text, False)
        INI.INIWrite(vArq, vgauge, "passar_caminho", TextBox15.Text, False)
        INI.INIWrite(vArq, vgauge, "bicubo", CheckBox20.Checked, False)
        INI.INIWrite(vArq, vgauge, "estilo", ComboBox3.Text, False)
        INI.INIWrite(vArq, vgauge, "tipoconex", ComboBox17.Text, False)

        ' These keys store the words "sim"/"nao", whereas the check boxes written just below and
        ' in the vPath block store the Boolean itself. Code reading a key must expect the form its
        ' writer uses.
        If vcheia.Checked = True Then
            INI.INIWrite(vArq, vgauge, "vcheia", "sim", False)
        Else
            INI.INIWrite(vArq, vgauge, "vcheia", "nao", False)
        End If
        If mtotais.Checked = True Then
            INI.INIWrite(vArq, vgauge, "mtotais", "sim", False)
        Else
            INI.INIWrite(vArq, vgauge, "mtotais", "nao", False)
        End If

        If CheckBox7.Checked = True Then
            INI.INIWrite(vArq, vgauge, "mtotaisl", "sim", False)
        Else
            INI.INIWrite(vArq, vgauge, "mtotaisl", "nao", False)
        End If

        If CheckBox5.Checked = True Then
            INI.INIWrite(vArq, vgauge, "cabecalhos", "sim", False)
        Else
            INI.INIWrite(vArq, vgauge, "cabecalhos", "nao", False)
        End If

        If CheckBox1.Checked = True Then
            INI.INIWrite(vArq, vgauge, "otimizar", "sim", False)
        Else
            INI.INIWrite(vArq, vgauge, "otimizar", "nao", False)
        End If

        If CheckBox4.Checked = True Then
            INI.INIWrite(vArq, vgauge, "nsalvarcenario", "sim", False)
        Else
            INI.INIWrite(vArq, vgauge, "nsalvarcenario", "nao", False)
        End If

        If CheckBox2.Checked = True Then
            INI.INIWrite(vArq, vgauge, "salvarfiltros", "sim", False)
        Else
            INI.INIWrite(vArq, vgauge, "salvarfiltros", "nao", False)
        End If

        If CheckBox3.Checked = True Then
            INI.INIWrite(vArq, vgauge, "resume", "sim", False)
        Else
            INI.INIWrite(vArq, vgauge, "resume", "nao", False)
        End If

        ' From here on, check boxes write their Boolean value directly, even though the target is
        ' the same vArq file.
        INI.INIWrite(vArq, vgauge, "sordenar", CheckBox9.Checked, False)
        INI.INIWrite(vArq, vgauge, "negative", CheckBox10.Checked, False)
        INI.INIWrite(vArq, vgauge, "logincenario", CheckBox35.Checked, False)
        INI.INIWrite(vArq, vgauge, "admexcluir", CheckBox24.Checked, False)
        INI.INIWrite(vArq, vgauge, "salvarpadrao", CheckBox25.Checked, False)
        INI.INIWrite(vArq, vgauge, "esconderfil", CheckBox21.Checked, False)
        INI.INIWrite(vArq, vgauge, "subtotals", CheckBox12.Checked, False)
        INI.INIWrite(vArq, vgauge, "bloquear", CheckBox6.Checked, False)


        ' These three keys live in the pconfig file under the projeto section, so they are shared
        ' beyond this one element.
        INI.INIWrite(pconfig, projeto, "nodatapoint", TextBox12.Text, False)
        INI.INIWrite(pconfig, projeto, "caminhorede", TextBox4.Text, False)
        INI.INIWrite(pconfig, projeto, "video_cubo", TextBox24.Text, False)

        ' The backup is copied from the vpage folder, which can differ from the selected-tab
        ' folder used for vArq. It is taken after the writes above, so it holds the state just
        ' saved. File.Copy throws if layout.ini does not exist there.
        System.IO.File.Copy(Application.StartupPath & "\" & pasta & "\ini\" & vpage & "\" & "layout.ini",
               Application.StartupPath & "\" & pasta & "\ini\" & vpage & "\" & "layout Backup.ini", True)

        ' The check runs only after all the INI and memo writes above. A missing TextBox8 name
        ' still returns False with those settings already saved.
        If Trim(TextBox7.Text) <> "" Then

            If Trim(TextBox8.Text) = "" Then
                ' Switching to tab index 4 and focusing TextBox8 takes the user straight to the
                ' empty field.
                MessageBox.Show(Form.ActiveForm, "Selecione o nome do projeto!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TabControl1.SelectedTabPageIndex = 4
                TextBox8.Focus()
                salva_chart = False
                Exit Function
            End If

            ' Creating the folder first lets the StreamWriters below open files in it without
            ' failing.
            If Directory.Exists(form1.caminhocubo & "\" & TextBox7.Text) = False Then
                Directory.CreateDirectory(form1.caminhocubo & "\" & TextBox7.Text)
            End If

        End If

        If Trim(TextBox7.Text) <> "" Then

            ' Overwritten on every save with the contents of TextBox11.
            Dim vafile As String = form1.caminhocubo & "\" & TextBox7.Text & "\" & "odbc" & ".txt"
            Dim IO8 As New StreamWriter(vafile, False, System.Text.Encoding.Default)
            IO8.WriteLine(TextBox11.Text)
            IO8.Close()

            Dim vafile1 As String = form1.caminhocubo & "\" & TextBox7.Text & "\" & "agregados" & ".txt"

            ' Created once with three default lines and never overwritten, so later changes to the
            ' file survive saves. The labels come from acha_idioma.
            If File.Exists(vafile1) = False Then
                Dim IO9 As New StreamWriter(vafile1, False, System.Text.Encoding.Default)

                IO9.WriteLine("basica, " & Module1.acha_idioma("Contador") & ", N")
                IO9.WriteLine("grupo, " & Module1.acha_idioma("Contador 2o Nivel") & ", N")
                IO9.WriteLine("grupo agregado, " & Module1.acha_idioma("Contador Último Nivel") & ", N")

                IO9.Close()

            End If

            ' With no grid rows, none of facts, dimension or filtros is touched, so files from an
            ' earlier save remain as they were.
            If GridView1.Rows.Count > 0 Then
                Dim vArq4 As String = form1.caminhocubo & "\" & TextBox7.Text & "\" & "facts" & ".txt"
                Dim vArq5 As String = form1.caminhocubo & "\" & TextBox7.Text & "\" & "dimension" & ".txt"
                Dim vArq6 As String = form1.caminhocubo & "\" & TextBox7.Text & "\" & "filtros" & ".txt"

                Dim IO4 As New StreamWriter(vArq4, False, System.Text.Encoding.Default)
                Dim IO6 As New StreamWriter(vArq6, False, System.Text.Encoding.Default)
                Dim IO5 As New StreamWriter(vArq5, False, System.Text.Encoding.Default)

                ' vposi numbers only the non-value rows, 1, 2, 3..., in grid order. vachou records
                ' a visible value field and linha records a row or column field, and both are
                ' checked after the files are closed.
                Dim vposi As Integer = 0

                Dim vachou As Boolean = False
                Dim linha As Boolean = False

                For Each row As DataGridViewRow In GridView1.Rows

                    ' The cell is compared with the translated word, so it must hold the text in
                    ' the current language.
                    If row.Cells("tipo").Value = Acha_idioma("Valor") Then
                        ' Each line holds name, name, 1, caption (falling back to the name when
                        ' cell 1 is blank), S or N for visibility, and cell 3. For row "vendas"
                        ' with caption "" and cell 3 "Sum" (visible), the line is
                        ' vendas,vendas,1,vendas,S,Sum.
                        IO4.WriteLine(row.Cells(0).Value & "," & row.Cells(0).Value & ",1," & IIf(Trim(row.Cells(1).Value) <> "", row.Cells(1).Value, row.Cells(0).Value) & "," & IIf(row.Cells(6).Value = Acha_idioma("Valor visivel"), "S", "N") & "," & row.Cells(3).Value)
                        If row.Cells(6).Value = Acha_idioma("Valor visivel") Then
                            vachou = True
                        End If
                    Else
                        ' Value rows do not advance the counter, so dimension positions stay
                        ' consecutive even when value rows sit between them.
                        vposi = vposi + 1
                        Dim vvpo As String = row.Cells(6).Value
                        ' Linha maps to 0 and Coluna to 1, and both set linha. Fora do cubo and
                        ' any other text map to 2 without setting it.
                        If vvpo = Acha_idioma("Linha") Then
                            vvpo = "0"
                            linha = True
                        ElseIf vvpo = Acha_idioma("Coluna") Then
                            vvpo = "1"
                            linha = True

                        ElseIf vvpo = Acha_idioma("Fora do cubo") Then
                            vvpo = "2"
                        Else
                            vvpo = "2"
                        End If

                        Dim vultimo As String = ""
                        ' When cell 8 is Último, ",4" is appended right after the numeric cell-5
                        ' field, so that line carries one more comma-separated field.
                        If row.Cells(8).Value = Acha_idioma("Último") Then
                            vultimo = ",4"
                        Else
                            vultimo = ""
                        End If

                        ' Cell 5 is written only when IsNumeric accepts it, otherwise left empty.
                        ' Two empty fields follow cell 4, and the line ends with the type plus the
                        ' fixed True,False.
                        IO5.WriteLine(row.Cells(0).Value & "," & IIf(Trim(row.Cells(1).Value) <> "", row.Cells(1).Value, row.Cells(0).Value) & "," & vvpo & "," & Trim(vposi) & "," & row.Cells(7).Value & "," & IIf(IsNumeric(row.Cells(5).Value), row.Cells(5).Value, "") & vultimo & "," & row.Cells(4).Value & ",,," & row.Cells("tipo").Value & ",True,False")
                    End If
                Next

                ' Filter rows with a blank first cell are skipped, and the other two cells are
                ' trimmed.
                For Each row As DataGridViewRow In Gridfil.Rows

                    If Trim(row.Cells(0).Value) <> "" Then
                        IO6.WriteLine(row.Cells(0).Value & "," & Trim(row.Cells(1).Value) & "," & Trim(row.Cells(2).Value))
                    End If

                Next

                ' All three writers are closed before validation, so the files are complete on
                ' disk even when the save is rejected below.
                IO6.Close()
                IO4.Close()
                IO5.Close()


                ' This check runs before the row/column one, so with both failing only this
                ' message is shown.
                If vachou = False Then
                    MsgBox("Ao menos um campo deve conter valor visivel!")
                    salva_chart = False
                    Exit Function
                End If

                If linha = False Then
                    MsgBox("Ao menos um campo deve estar na LINHA ou COLUNA!")
                    salva_chart = False
                    Exit Function

                End If



            End If

        Else

            ' Per-element files go in the vpage folder and use ";" as the separator, unlike the
            ' comma-separated cube text files.
            If GridView1.Rows.Count > 0 Then
                Dim vArq8 As String = Application.StartupPath & "\" & pasta & "\ini\" & vpage & "\" & vgauge & "_valores" & ".ini"

                Dim vArq9 As String = Application.StartupPath & "\" & pasta & "\ini\" & vpage & "\" & vgauge & "_dimension" & ".ini"
                Dim IO8 As New StreamWriter(vArq8, False, System.Text.Encoding.Default)

                Dim IO9 As New StreamWriter(vArq9, False, System.Text.Encoding.Default)

                Dim vvalores As String = ""

                For Each row As DataGridViewRow In GridView1.Rows

                    ' Every grid row goes to _dimension.ini, value rows included, with the caption
                    ' falling back to the name as in the cube branch.
                    IO9.WriteLine(row.Cells(0).Value & ";" & IIf(Trim(row.Cells(1).Value) <> "", row.Cells(1).Value, row.Cells(0).Value) & ";" & row.Cells(4).Value & ";" & row.Cells(5).Value & ";" & row.Cells(6).Value & ";" & row.Cells(7).Value & ";" & row.Cells(8).Value & ";" & row.Cells(9).Value & ";" & row.Cells(10).Value & ";" & row.Cells("tipo").Value & ";" & row.Cells("tooltip").Value & ";" & row.Cells("gtotal").Value & ";" & row.Cells("bloq").Value & ";" & row.Cells("wrap").Value & ";" & row.Cells("runn").Value & ";" & row.Cells("showv").Value)

                    ' Unlike the cube branch, acha_idioma is applied to the cell and the result is
                    ' compared with the fixed words Valor and ValorLinha.
                    If Acha_idioma(row.Cells("tipo").Value) = "Valor" Or Acha_idioma(row.Cells("tipo").Value) = "ValorLinha" Then
                        IO8.WriteLine(row.Cells(0).Value & ";" & row.Cells(3).Value & ";" & row.Cells("gtotal").Value)
                    End If
                    ' ValorLinha names are joined with "|" and no leading separator: rows a and b
                    ' give "a|b".
                    If Acha_idioma(row.Cells("tipo").Value) = "ValorLinha" Then

                        If Trim(vvalores) <> "" Then
                            vvalores = vvalores & "|"
                        End If

                        vvalores = vvalores & row.Cells(0).Value
                    End If

                Next

                IO8.Close()

                IO9.Close()
                ' Written only inside this branch, so with an empty grid or a TextBox7 name the
                ' key keeps its earlier value.
                INI.INIWrite(vArq, vgauge, "valorlinha", vvalores, False)


            End If

        End If

        ' tipo.txt relies on line positions rather than keys, so each blank WriteLine holds a
        ' slot.
        If Trim(TextBox7.Text) <> "" Then

            Dim vArq78 As String = form1.caminhocubo & "\" & TextBox7.Text & "\" & "tipo" & ".txt"
            Dim IO67 As New StreamWriter(vArq78, False, System.Text.Encoding.Default)

            IO67.WriteLine("")
            IO67.WriteLine(connstring())

            IO67.WriteLine("")
            IO67.WriteLine("")
            IO67.WriteLine("")
            IO67.WriteLine("")
            IO67.WriteLine("")
            IO67.WriteLine(ComboBox1.Text) '    "periodochave"

            IO67.WriteLine("")
            IO67.WriteLine("")
            IO67.WriteLine("")
            IO67.WriteLine("")
            IO67.WriteLine("rs")  '     "tipo"

            IO67.Close()

        Else
            ' Only the branch without a cube name writes _formula.ini, and it needs at least one
            ' formula row.
            If GridView2.Rows.Count > 0 Then

                Dim vArq27 As String = Application.StartupPath & "\" & pasta & "\ini\" & vpage & "\" & vgauge & "_formula" & ".ini"
                Dim IO27 As New StreamWriter(vArq27, False, System.Text.Encoding.Default)
                ' EndEdit commits a cell still being edited, so its value is included in the loop
                ' below.
                GridView2.EndEdit()
                Dim vcont As Integer = 0
                For Each row As DataGridViewRow In GridView2.Rows

                    ' Rows with a blank first cell are skipped without using a number, so saved
                    ' formulas are always numbered formula0, formula1... consecutively.
                    If Trim(row.Cells(0).Value) <> "" Then
                        IO27.WriteLine("formula" & Trim(vcont) & "," & row.Cells(0).Value & "," & row.Cells(1).Value & ",N," & row.Cells(2).Value & "," & row.Cells(3).Value & "," & row.Cells(4).Value)
                        vcont = vcont + 1
                    End If
                Next

                IO27.Close()

            End If

        End If

        ' The cube copy of the formulas keeps only cells 0 to 2 and skips the EndEdit call above.
        ' The numbering rule for blank rows is the same.
        If Trim(TextBox7.Text) <> "" Then
            If GridView2.Rows.Count > 0 Then
                Dim vcont As Integer = 0

                Dim vArq27 As String = form1.caminhocubo & "\" & TextBox7.Text & "\" & "formula" & ".txt"
                Dim IO27 As New StreamWriter(vArq27, False, System.Text.Encoding.Default)


                For Each row As DataGridViewRow In GridView2.Rows

                    If Trim(row.Cells(0).Value) <> "" Then
                        IO27.WriteLine("formula" & Trim(vcont) & "," & row.Cells(0).Value & "," & row.Cells(1).Value & ",N," & row.Cells(2).Value)
                        vcont = vcont + 1
                    End If
                Next

                ' Adds a running-total formula on the field in ComboBox19. Totals, root and the
                ' first position under a parent take the field's own value, and every later
                ' position adds it to the previous cell: 5, 3, 2 become 5, 8, 10.
                If Trim(ComboBox19.Text) <> "" Then
                    IO27.WriteLine("acumulado,if(IsTotal()||IsRoot()||$pos==$begin@$parent;" & Trim(ComboBox19.Text) & "; $self[$pos-1] + " & Trim(ComboBox19.Text) & "),Acumulado,N,,")
                End If
                IO27.Close()

            End If
        End If


        ' Reached only when no validation failed. The status text is passed through acha_idioma
        ' like the other messages.
        status1.Text = Acha_idioma("BI salvo.")

    End Function

End Class
