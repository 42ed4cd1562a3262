' Saves a BI widget's configuration from this form to disk, and reads back the per-column
' definitions that the save writes. salva_chart collects control state and writes it to two INI
' files: vPath, the widget's settings file, and the current tab's layout.ini. It also writes
' plain-text memo files and rebuilds semicolon-delimited column files from GridView1 and a
' comma-delimited formula file from GridView2. acha_valor and acha_dim scan those column files
' line by line for a key. Every path is built from the shared pastaprojeto, pasta, tabpag, vgauge
' and nform values, so these must be set before any of these methods is called.
#Region "Funções"
Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form
#Region "Funcao salva chart"
    ''' <summary>
    ''' Stores the active DevExpress skin and SVG palette names under the widget's section of vPath.
    ''' salva_chart ends with the same two writes, so a full save also records them.
    ''' </summary>
    Public Sub skin()
        Dim estilo As Object = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName
        Dim paleta As Object = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSvgPaletteName
        INI.INIWrite(vPath, vgauge, "estilo", estilo)
        INI.INIWrite(vPath, vgauge, "paleta", paleta)
    End Sub
    Public Function acha_valor(ByVal txt As String, ByVal tabpn As String) As String
        'funcao para ler o ini e ver se encontra a chave, retornando o valor
        acha_valor = ""
        Dim ss As String
        Dim arq As String
        ' The tab folder is tabpn when it is not blank. Otherwise it is the selected tab's
        ' zero-based index plus one, so the first tab resolves to folder "Tabpage1".
        arq = pastaprojeto & "\" & pasta & "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(nform.TabControl1.SelectedTabPageIndex + 1), tabpn) & "\" & vgauge & "_valores.ini"
        If System.IO.File.Exists(arq) = True Then
            Dim objReader As New System.IO.StreamReader(arq, System.Text.Encoding.Default)
            Do While objReader.Peek() <> -1
                ss = objReader.ReadLine()
                ' Only the first semicolon field is compared, trimmed on both sides. The whole raw
                ' line is returned, so for key "Vendas" a caller gets something like
                ' "Vendas;col3;gtotal" and must split it itself. The first matching line wins. A
                ' missing file or no match returns an empty string.
                If Trim(Split(ss, ";")(0)) = Trim(txt) Then
                    acha_valor = ss
                    ' The reader is closed before the early exit because Exit Function skips the
                    ' Close after the loop.
                    objReader.Close()
                    Exit Function
                End If
            Loop
            objReader.Close()
        End If
    End Function
    ''' <summary>
    ''' Works the same way as acha_valor but searches the _dimension.ini file. Each line there holds
    ''' the 17 fields that salva_chart writes per GridView1 row, and the key is the first field.
    ''' </summary>
    Public Function acha_dim(ByVal txt As String, ByVal tabpn As String) As String
        'funcao para ler o ini e ver se encontra a chave, retornando o valor
        acha_dim = ""
        Dim ss As String
        Dim arq As String
        arq = pastaprojeto & "\" & pasta & "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(nform.TabControl1.SelectedTabPageIndex + 1), tabpn) & "\" & vgauge & "_dimension.ini"
        If System.IO.File.Exists(arq) = True Then
            Dim objReader As New System.IO.StreamReader(arq, System.Text.Encoding.Default)
            Do While objReader.Peek() <> -1
                ss = objReader.ReadLine()
                If Trim(Split(ss, ";")(0)) = Trim(txt) Then
                    acha_dim = ss
                    objReader.Close()
                    Exit Function
                End If
            Loop
            objReader.Close()
        End If
    End Function
    ''' <summary>
    ''' Returns True in every case. A failing file write or copy raises an exception rather than
    ''' returning False.
    ''' </summary>
    Function salva_chart() As Boolean
        salva_chart = True


        ' This layout path uses the selected tab index plus one, while the memo, backup and
        ' column-file paths below use tabpag. The value and qdic keys point the widget at its memo
        ' names.
        Dim arquivo1 As String = pastaprojeto & "\" & pasta & "\ini\Tabpage" & nform.TabControl1.SelectedTabPageIndex + 1 & "\layout.ini"
        INI.INIWrite(arquivo1, vgauge, "value", vgauge & "_memo")
        INI.INIWrite(arquivo1, vgauge, "qdic", vgauge & "_qmemo")

        ' The audit entry is written before any file is saved, so it is recorded even if a later
        ' write throws.
        grava_auditoria(projeto, vgauge, nform.login, "BI salvo")


        'grava os enter
        Dim arq As String
        ' Append is False, so each save replaces the memo file with the current TextBox1 text plus
        ' a trailing newline.
        arq = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & ".memo"
        Dim oWriteMemo = New System.IO.StreamWriter(arq, False, System.Text.Encoding.Default)
        oWriteMemo.WriteLine(TextBox1.Text)
        oWriteMemo.Close()

        Dim arq1 As String
        arq1 = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & ".qmemo"
        Dim oWrite1 = New System.IO.StreamWriter(arq1, False, System.Text.Encoding.Default)
        oWrite1.WriteLine(MemoEdit1.Text)
        oWrite1.Close()
        'fim grava os enter


        INI.INIWrite(vPath, vgauge, "fontefore_cell", ComboBox5.Text)
        INI.INIWrite(vPath, vgauge, "fonteback_cell", ComboBox4.Text)
        INI.INIWrite(vPath, vgauge, "fontename_cell", ComboBox7.Text)


        INI.INIWrite(vPath, vgauge, "fontefore_header", ComboBox9.Text)
        INI.INIWrite(vPath, vgauge, "fonteback_header", ComboBox6.Text)
        INI.INIWrite(vPath, vgauge, "fontename_header", ComboBox8.Text)


        INI.INIWrite(vPath, vgauge, "bimestre", TextBox2.Text)
        INI.INIWrite(vPath, vgauge, "trimestre", TextBox8.Text)
        INI.INIWrite(vPath, vgauge, "quadrimestre", TextBox4.Text)
        INI.INIWrite(vPath, vgauge, "semestre", TextBox7.Text)


        INI.INIWrite(vPath, vgauge, "fontefore_fieldheader", ComboBox12.Text)
        INI.INIWrite(vPath, vgauge, "fonteback_fieldheader", ComboBox10.Text)
        INI.INIWrite(vPath, vgauge, "fontename_fieldheader", ComboBox11.Text)
        ' These and the later checkbox settings pass the Boolean Checked value straight to
        ' INIWrite. The sim/nao keys further down store text instead.
        INI.INIWrite(vPath, vgauge, "checkbox44", CheckBox44.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox45", CheckBox45.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox46", CheckBox46.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox47", CheckBox47.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox48", CheckBox48.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox49", CheckBox49.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox50", CheckBox50.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox51", CheckBox51.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox52", CheckBox52.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox53", CheckBox53.Checked)
        INI.INIWrite(vPath, vgauge, "checkbox54", CheckBox54.Checked)


        INI.INIWrite(vPath, vgauge, "fontefore_valueheader", ComboBox15.Text)
        INI.INIWrite(vPath, vgauge, "fonteback_valueheader", ComboBox13.Text)
        INI.INIWrite(vPath, vgauge, "fontename_valueheader", ComboBox14.Text)
        INI.INIWrite(vPath, vgauge, "fontebold_valueheader", CheckBox8.Checked)
        INI.INIWrite(vPath, vgauge, "fontebold_totais", CheckBox14.Checked)

        INI.INIWrite(vPath, vgauge, "fontecenter_valueheader", CheckBox11.Checked)


        INI.INIWrite(vPath, vgauge, "fieldslist", CheckBox26.Checked)
        INI.INIWrite(vPath, vgauge, "fieldslistfora", CheckBox28.Checked)

        INI.INIWrite(vPath, vgauge, "deventos", CheckBox43.Checked)
        INI.INIWrite(vPath, vgauge, "passar_param1", CheckBox29.Checked)
        INI.INIWrite(vPath, vgauge, "usesum", CheckBox34.Checked)
        INI.INIWrite(vPath, vgauge, "passar_param2", CheckBox30.Checked)
        INI.INIWrite(vPath, vgauge, "passar_param3", CheckBox31.Checked)
        INI.INIWrite(vPath, vgauge, "passar_param4", CheckBox32.Checked)

        INI.INIWrite(vPath, vgauge, "fontesize_cell", tbcfonte.Text)
        INI.INIWrite(vPath, vgauge, "fontesize_header", tbcfonte1.Text)
        INI.INIWrite(vPath, vgauge, "fontesize_fieldheader", tbcfonte2.Text)
        INI.INIWrite(vPath, vgauge, "fontesize_valueheader", tbcfonte3.Text)


        Dim caminho As String
        caminho = arquivo1

        INI.INIWrite(caminho, vgauge, "height", TextBox10.Text)
        INI.INIWrite(caminho, vgauge, "width", TextBox9.Text)
        INI.INIWrite(caminho, vgauge, "vleft", TextBox5.Text)
        INI.INIWrite(caminho, vgauge, "vtop", TextBox6.Text)

        INI.INIWrite(caminho, vgauge, "id", TextBox18.Text)
        ' Unlike the neighbouring keys, the connection text goes to vPath rather than the layout
        ' file.
        INI.INIWrite(vPath, vgauge, "conexao", TextBox3.Text)
        INI.INIWrite(caminho, vgauge, "datasource", ComboBox18.Text)
        INI.INIWrite(caminho, vgauge, "datasource2", ComboBox21.Text)
        INI.INIWrite(caminho, vgauge, "borda", ComboBox2.Text)
        INI.INIWrite(caminho, vgauge, "frank", ComboBox16.Text)
        INI.INIWrite(caminho, vgauge, "franko", CheckBox17.Checked)

        INI.INIWrite(caminho, vgauge, "topoutros", CheckBox27.Checked)

        INI.INIWrite(caminho, vgauge, "topn", TextBox13.Text)
        INI.INIWrite(caminho, vgauge, "nomecont", TextBox19.Text)
        INI.INIWrite(caminho, vgauge, "nomeqtd", TextBox20.Text)
        INI.INIWrite(caminho, vgauge, "passar", TextBox14.Text)
        INI.INIWrite(caminho, vgauge, "lfcus", TextBox16.Text)
        INI.INIWrite(caminho, vgauge, "afcus", TextBox17.Text)
        INI.INIWrite(caminho, vgauge, "passar_caminho", TextBox15.Text)
        INI.INIWrite(caminho, vgauge, "tipoconex", ComboBox17.Text)
        ' These six flags are stored as the strings "sim" or "nao", so anything reading the layout
        ' file must expect both this form and the Boolean form.
        If mtotais.Checked = True Then
            INI.INIWrite(caminho, vgauge, "mtotais", "sim")
        Else
            INI.INIWrite(caminho, vgauge, "mtotais", "nao")
        End If

        If CheckBox7.Checked = True Then
            INI.INIWrite(caminho, vgauge, "mtotaisl", "sim")
        Else
            INI.INIWrite(caminho, vgauge, "mtotaisl", "nao")
        End If


        If CheckBox5.Checked = True Then
            INI.INIWrite(caminho, vgauge, "cabecalhos", "sim")
        Else
            INI.INIWrite(caminho, vgauge, "cabecalhos", "nao")
        End If
        If CheckBox1.Checked = True Then
            INI.INIWrite(caminho, vgauge, "otimizar", "sim")
        Else
            INI.INIWrite(caminho, vgauge, "otimizar", "nao")
        End If

        If CheckBox4.Checked = True Then
            INI.INIWrite(caminho, vgauge, "nsalvarcenario", "sim")
        Else
            INI.INIWrite(caminho, vgauge, "nsalvarcenario", "nao")
        End If

        If CheckBox2.Checked = True Then
            INI.INIWrite(caminho, vgauge, "salvarfiltros", "sim")
        Else
            INI.INIWrite(caminho, vgauge, "salvarfiltros", "nao")
        End If

        If CheckBox3.Checked = True Then
            INI.INIWrite(caminho, vgauge, "resume", "sim")
        Else
            INI.INIWrite(caminho, vgauge, "resume", "nao")
        End If

        INI.INIWrite(caminho, vgauge, "tnear", CheckBox16.Checked)

        INI.INIWrite(caminho, vgauge, "sordenar", CheckBox9.Checked)

        INI.INIWrite(caminho, vgauge, "negative", CheckBox10.Checked)

        INI.INIWrite(caminho, vgauge, "logincenario", CheckBox35.Checked)

        INI.INIWrite(caminho, vgauge, "admexcluir", CheckBox24.Checked)


        INI.INIWrite(caminho, vgauge, "salvarpadrao", CheckBox25.Checked)

        INI.INIWrite(caminho, vgauge, "subtotals", CheckBox12.Checked)
        INI.INIWrite(caminho, vgauge, "bloquear", CheckBox6.Checked)
        INI.INIWrite(caminho, vgauge, "naoordenar", CheckBox13.Checked)

        'backup Bkp
        System.IO.File.Copy(pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & "layout.ini", pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & "layout Backup.ini", True)

        ' The column files are rewritten only when GridView1 has rows. An empty grid leaves the
        ' previous _valores and _dimension files unchanged.
        If GridView1.Rows.Count > 0 Then
            Dim arquivo As String = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & "_valores.ini"
            Dim arquivod As String = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & "_dimension.ini"
            Dim oWrite = New System.IO.StreamWriter(arquivo, False, System.Text.Encoding.Default)
            Dim oWrited = New System.IO.StreamWriter(arquivod, False, System.Text.Encoding.Default)

            Dim vttvl As String = ""
            For Each r As DataGridViewRow In GridView1.Rows
                ' Each dimension line holds 17 fields in this order: name, caption (falls back to
                ' the name when cell 1 is blank), cells 4 to 10, tipo, tooltip, gtotal, bloq,
                ' wrap, runn, showv, and cell 3 last. The name comes first because acha_dim
                ' matches on it.
                oWrited.WriteLine(r.Cells(0).Value & ";" & IIf(Trim(r.Cells(1).Value) <> "", r.Cells(1).Value, r.Cells(0).Value) & ";" & r.Cells(4).Value & ";" & r.Cells(5).Value & ";" & r.Cells(6).Value & ";" & r.Cells(7).Value & ";" & r.Cells(8).Value & ";" & r.Cells(9).Value & ";" & r.Cells(10).Value & ";" & r.Cells("tipo").Value & ";" & r.Cells("tooltip").Value & ";" & r.Cells("gtotal").Value & ";" & r.Cells("bloq").Value & ";" & r.Cells("wrap").Value & ";" & r.Cells("runn").Value & ";" & r.Cells("showv").Value & ";" & r.Cells(3).Value)
                ' tipo is passed through acha_idioma before comparison. Only rows that resolve to
                ' "Valor" or "ValorLinha" also get a three-field line (name;cell 3;gtotal) in
                ' _valores, the file acha_valor reads.
                If acha_idioma(r.Cells("tipo").Value) = "Valor" Or acha_idioma(r.Cells("tipo").Value) = "ValorLinha" Then
                    oWrite.WriteLine(r.Cells(0).Value & ";" & r.Cells(3).Value & ";" & r.Cells("gtotal").Value)
                End If

                ' Names of ValorLinha rows are joined with "|". For example, rows A and B give
                ' "A|B", which is saved as the valorlinha key after the loop.
                If acha_idioma(r.Cells("tipo").Value) = "ValorLinha" Then
                    If Trim(vttvl) <> "" Then
                        vttvl = vttvl & "|"
                    End If
                    vttvl = vttvl & r.Cells(0).Value
                End If
            Next

            oWrite.Close()
            oWrited.Close()


            ' The msolap flag is read from the layout file under the project section. When it is
            ' exactly "True", both column files are also copied into the project's datasources
            ' folder, named after the selected datasource, replacing any existing copies.
            If Trim(INI.INIRead(caminho, projeto, ComboBox18.Text & "_msolap", "")) = "True" Then
                System.IO.File.Copy(arquivod, pastaprojeto + "\datasources\" & projeto & "\" & ComboBox18.Text & "_dimension.ini", True)
                System.IO.File.Copy(arquivo, pastaprojeto + "\datasources\" & projeto & "\" & ComboBox18.Text & "_valores.ini", True)
            End If

            'grava o valor da linha
            INI.INIWrite(caminho, vgauge, "valorlinha", vttvl)

        End If

        If GridView2.Rows.Count > 0 Then
            Dim arquivo As String = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & "_formula.ini"
            Dim oWrite = New System.IO.StreamWriter(arquivo, False, System.Text.Encoding.Default)
            Dim ii As Integer = 0
            ' Commits any cell still being edited so the value being typed is included in the
            ' saved file.
            GridView2.EndEdit() 'finisha a alteração
            For Each r As DataGridViewRow In GridView2.Rows
                ' Rows with a blank expression are skipped, and ii counts only written rows, so
                ' the keys stay contiguous: formula0, formula1, and so on.
                If Trim(r.Cells(0).Value) <> "" Then
                    ' Commas inside the expression become semicolons because the comma separates
                    ' the fields. For example, expression "a,b" is written as "formula0,a;b,…".
                    ' The fourth field is always the literal N.
                    oWrite.WriteLine("formula" & Trim(ii) & "," & Replace(r.Cells(0).Value, ",", ";") & "," & r.Cells(1).Value & ",N," & r.Cells(2).Value & "," & r.Cells(3).Value & "," & r.Cells(4).Value & "," & r.Cells(5).Value)
                    ii = ii + 1
                End If
            Next
            oWrite.Close()

            If Trim(INI.INIRead(caminho, projeto, ComboBox18.Text & "_msolap", "")) = "True" Then
                ' The shared copy is named _formulas.ini, while the source file is _formula.ini.
                System.IO.File.Copy(arquivo, pastaprojeto + "\datasources\" & projeto & "\" & ComboBox18.Text & "_formulas.ini", True)
            End If
        End If


        Dim estilo As Object = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName
        Dim paleta As Object = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSvgPaletteName
        INI.INIWrite(vPath, vgauge, "estilo", estilo)
        INI.INIWrite(vPath, vgauge, "paleta", paleta)

        ' The confirmation message is passed through acha_idioma before it is shown in the status
        ' label.
        status.Text = acha_idioma("BI salvo.")


    End Function
#End Region
End Class
#End Region
