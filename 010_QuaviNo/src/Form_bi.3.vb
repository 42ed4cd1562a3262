' Saves and looks up the stored settings of the report item named by vgauge, using text and INI
' files kept in a per-tab folder under pastaprojeto and pasta. acha_valor and acha_dim scan the
' semicolon-separated value and dimension files that salva_chart writes, returning the first line
' whose leading field matches. salva_chart writes the two memo texts and many control values
' through INIWrite. It then rebuilds the value, dimension and formula files from the two grids,
' and can mirror them into a shared datasources folder. All methods depend on the shared
' pastaprojeto, pasta, vgauge and form1's selected tab. The last three handlers check and enable
' the width and height boxes.
Imports System.Data.SqlClient
Imports System.IO
Imports System.data.OleDb
Imports ActiveQueryBuilder.Core
Imports ActiveQueryBuilder.View
Imports ActiveQueryBuilder.View.WinForms
Imports ActiveQueryBuilder.View.DatabaseSchemaView
Imports ActiveQueryBuilder.View.QueryView
Imports ActiveQueryBuilder.View.QueryTransformer
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the whole matching line of &lt;vgauge&gt;_valores.ini, or "" when the file is
    ''' missing or no line matches. A line matches when its first ";" field, trimmed, equals the
    ''' trimmed txt. Only the first match counts. salva_chart writes these lines as name;column
    ''' 3;gtotal.
    ''' </summary>
    Public Function acha_valor(ByVal txt As String, ByVal tabpn As String) As String
        Dim result As String = ""
        Dim op As String = ""
        Dim phrase As String
        Dim partes() As String

        ' A blank tabpn falls back to the selected tab index plus one: index 2 gives
        ' Tabpage3\<vgauge>_valores.ini. IIf evaluates both arms, so form1.TabControl1 is read
        ' even when tabpn is given.
        op = pastaprojeto + "\" + pasta + "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(form1.TabControl1.SelectedTabPageIndex + 1), tabpn) & "\" & vgauge & "_valores.ini"
        If File.Exists(op) Then
            Dim objReader As New System.IO.StreamReader(op, System.Text.Encoding.Default)
            Do While objReader.Peek() <> -1
                phrase = objReader.ReadLine()
                partes = Split(phrase, ";")
                ' An empty line still splits into one empty field, so partes(0) always exists;
                ' such a line matches only when txt trims to "".
                If Trim(partes(0)) = Trim(txt) Then
                    result = phrase
                    ' The reader is closed here because the GoTo jumps past the Close after the
                    ' loop.
                    objReader.Close()
                    GoTo sai
                End If
            Loop
            objReader.Close()
        End If
sai:
        Return result
    End Function

    ''' <summary>
    ''' Same first-field lookup as acha_valor, but in &lt;vgauge&gt;_dimension.ini. salva_chart
    ''' writes each line there with the name first and the caption second, falling back to the name.
    ''' </summary>
    Public Function acha_dim(ByVal txt As String, ByVal tabpn As String) As String
        Dim result As String = ""
        Dim op As String = ""
        Dim phrase As String
        Dim partes() As String

        op = pastaprojeto + "\" + pasta + "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(form1.TabControl1.SelectedTabPageIndex + 1), tabpn) & "\" & vgauge & "_dimension.ini"
        If File.Exists(op) Then
            Dim objReader As New System.IO.StreamReader(op, System.Text.Encoding.Default)
            Do While objReader.Peek() <> -1
                phrase = objReader.ReadLine()
                partes = Split(phrase, ";")
                If Trim(partes(0)) = Trim(txt) Then
                    result = phrase
                    objReader.Close()
                    GoTo sai
                End If
            Loop
            objReader.Close()
        End If
sai:
        Return result
    End Function

    ''' <summary>
    ''' Returns True whenever it completes. Only the acha_tabn lookup is guarded, so a failed file
    ''' write or copy throws to the caller partway through, leaving earlier files already written.
    ''' </summary>
    Public Function salva_chart() As Boolean
        Dim result As Boolean = True
        Dim path As String
        Dim caminho As String
        Dim pai As Integer
        Dim tpn As String

        ' arquivo always points at the selected tab's layout.ini, while tpn below may be switched
        ' to another tab. The memo, backup and grid files follow tpn, but the layout keys still go
        ' to arquivo.
        Dim arquivo As String = pastaprojeto + "\" + pasta + "\ini\Tabpage" + CStr(form1.TabControl1.SelectedTabPageIndex + 1) + "\layout.ini"
        ' Records under the vgauge section the names that refer to the two memo texts saved below.
        INIWrite(arquivo, vgauge, "value", vgauge + "_memo", False)
        INIWrite(arquivo, vgauge, "qdic", vgauge + "_qmemo", False)
        tpn = "Tabpage" + Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            ' acha_tabn's result is converted to Integer. A non-numeric result throws, the
            ' exception is swallowed, and tpn keeps the selected tab. A zero or negative result
            ' also keeps it.
            pai = Trim(acha_tabn(tabp.Text))
            If pai > 0 Then
                tpn = "Tabpage" + Trim(pai)
            End If
        Catch Ex As Exception
        End Try

        grava_auditoria(projeto, vgauge, form1.login, "BI salvo")

        path = pastaprojeto + "\" + pasta + "\ini\" + tpn + "\" + vgauge + ".memo"
        ' False overwrites any earlier file, and Encoding.Default writes in the system ANSI code
        ' page, matching the readers above.
        Dim writer As StreamWriter = New StreamWriter(path, False, System.Text.Encoding.Default)
        writer.WriteLine(TextBox1.Text)
        writer.Close()

        caminho = pastaprojeto + "\" + pasta + "\ini\" + tpn + "\" + vgauge + ".qmemo"
        Dim writer2 As StreamWriter = New StreamWriter(caminho, False, System.Text.Encoding.Default)
        writer2.WriteLine(MemoEdit1.Text)
        writer2.Close()

        INIWrite(vPath, vgauge, "fontefore_cell", ComboBox5.Text, False)
        INIWrite(vPath, vgauge, "fonteback_cell", ComboBox4.Text, False)
        INIWrite(vPath, vgauge, "fontename_cell", ComboBox7.Text, False)
        INIWrite(vPath, vgauge, "fontefore_header", ComboBox9.Text, False)
        INIWrite(vPath, vgauge, "fonteback_header", ComboBox6.Text, False)
        INIWrite(vPath, vgauge, "fontename_header", ComboBox8.Text, False)
        INIWrite(vPath, vgauge, "bimestre", TextBox2.Text, False)
        INIWrite(vPath, vgauge, "trimestre", TextBox8.Text, False)
        INIWrite(vPath, vgauge, "quadrimestre", TextBox4.Text, False)
        INIWrite(vPath, vgauge, "semestre", TextBox7.Text, False)
        INIWrite(vPath, vgauge, "fontefore_fieldheader", ComboBox12.Text, False)
        INIWrite(vPath, vgauge, "fonteback_fieldheader", ComboBox10.Text, False)
        INIWrite(vPath, vgauge, "fontename_fieldheader", ComboBox11.Text, False)
        INIWrite(vPath, vgauge, "checkbox44", CheckBox44.Checked, False)
        INIWrite(vPath, vgauge, "checkbox45", CheckBox45.Checked, False)
        INIWrite(vPath, vgauge, "checkbox46", CheckBox46.Checked, False)
        INIWrite(vPath, vgauge, "checkbox47", CheckBox47.Checked, False)
        INIWrite(vPath, vgauge, "checkbox48", CheckBox48.Checked, False)
        INIWrite(vPath, vgauge, "checkbox49", CheckBox49.Checked, False)
        INIWrite(vPath, vgauge, "checkbox50", CheckBox50.Checked, False)
        INIWrite(vPath, vgauge, "checkbox51", CheckBox51.Checked, False)
        INIWrite(vPath, vgauge, "checkbox52", CheckBox52.Checked, False)
        INIWrite(vPath, vgauge, "checkbox53", CheckBox53.Checked, False)
        INIWrite(vPath, vgauge, "checkbox54", CheckBox54.Checked, False)
        INIWrite(vPath, vgauge, "fontefore_valueheader", ComboBox15.Text, False)
        INIWrite(vPath, vgauge, "fonteback_valueheader", ComboBox13.Text, False)
        INIWrite(vPath, vgauge, "fontename_valueheader", ComboBox14.Text, False)
        INIWrite(vPath, vgauge, "fontebold_valueheader", CheckBox8.Checked, False)
        INIWrite(vPath, vgauge, "fontebold_totais", CheckBox14.Checked, False)
        INIWrite(vPath, vgauge, "fontecenter_valueheader", CheckBox11.Checked, False)
        INIWrite(vPath, vgauge, "fieldslist", CheckBox26.Checked, False)
        INIWrite(vPath, vgauge, "fieldslistfora", CheckBox28.Checked, False)
        INIWrite(vPath, vgauge, "deventos", CheckBox43.Checked, False)
        INIWrite(vPath, vgauge, "otimizardt", CheckBox15.Checked, False)
        INIWrite(vPath, vgauge, "passar_param1", CheckBox29.Checked, False)
        INIWrite(vPath, vgauge, "usesum", CheckBox34.Checked, False)
        INIWrite(vPath, vgauge, "passar_param2", CheckBox30.Checked, False)
        INIWrite(vPath, vgauge, "passar_param3", CheckBox31.Checked, False)
        INIWrite(vPath, vgauge, "passar_param4", CheckBox32.Checked, False)
        INIWrite(vPath, vgauge, "fontesize_cell", tbcfonte.Text, False)
        INIWrite(vPath, vgauge, "fontesize_header", tbcfonte1.Text, False)
        INIWrite(vPath, vgauge, "fontesize_fieldheader", tbcfonte2.Text, False)
        INIWrite(vPath, vgauge, "fontesize_valueheader", tbcfonte3.Text, False)
        ' Size and position are taken as typed; the TextChanged checks below only show a message
        ' and do not block a non-numeric value from being saved here.
        INIWrite(arquivo, vgauge, "height", TextBox10.Text, False)
        INIWrite(arquivo, vgauge, "width", TextBox9.Text, False)
        INIWrite(arquivo, vgauge, "vleft", TextBox5.Text, False)
        INIWrite(arquivo, vgauge, "vtop", TextBox6.Text, False)
        INIWrite(arquivo, vgauge, "id", TextBox18.Text, False)
        INIWrite(vPath, vgauge, "conexao", TextBox3.Text, False)
        INIWrite(arquivo, vgauge, "datasource", ComboBox18.Text, False)
        INIWrite(arquivo, vgauge, "datasource2", ComboBox21.Text, False)
        INIWrite(arquivo, vgauge, "borda", ComboBox2.Text, False)
        INIWrite(arquivo, vgauge, "frank", ComboBox16.Text, False)
        INIWrite(arquivo, vgauge, "franko", CheckBox17.Checked, False)
        INIWrite(arquivo, vgauge, "topoutros", CheckBox27.Checked, False)
        INIWrite(arquivo, vgauge, "topn", TextBox13.Text, False)
        INIWrite(arquivo, vgauge, "nomecont", TextBox19.Text, False)
        INIWrite(arquivo, vgauge, "nomeqtd", TextBox20.Text, False)
        INIWrite(arquivo, vgauge, "passar", TextBox14.Text, False)
        INIWrite(arquivo, vgauge, "lfcus", TextBox16.Text, False)
        INIWrite(arquivo, vgauge, "afcus", TextBox17.Text, False)
        INIWrite(arquivo, vgauge, "passar_caminho", TextBox15.Text, False)
        INIWrite(arquivo, vgauge, "estilo", ComboBox3.Text, False)
        INIWrite(arquivo, vgauge, "tipoconex", ComboBox17.Text, False)
        If vcheia.Checked = True Then
            INIWrite(arquivo, vgauge, "vcheia", "sim", False)
        Else
            INIWrite(arquivo, vgauge, "vcheia", "nao", False)
        End If
        If mtotais.Checked = True Then
            INIWrite(arquivo, vgauge, "mtotais", "sim", False)
        Else
            INIWrite(arquivo, vgauge, "mtotais", "nao", False)
        End If
        If CheckBox7.Checked = True Then
            INIWrite(arquivo, vgauge, "mtotaisl", "sim", False)
        Else
            INIWrite(arquivo, vgauge, "mtotaisl", "nao", False)
        End If

        If CheckBox5.Checked = True Then
            INIWrite(arquivo, vgauge, "cabecalhos", "sim", False)
        Else
            INIWrite(arquivo, vgauge, "cabecalhos", "nao", False)
        End If
        If CheckBox1.Checked = True Then
            INIWrite(arquivo, vgauge, "otimizar", "sim", False)
        Else
            INIWrite(arquivo, vgauge, "otimizar", "nao", False)
        End If
        If CheckBox4.Checked = True Then
            INIWrite(arquivo, vgauge, "nsalvarcenario", "sim", False)
        Else
            INIWrite(arquivo, vgauge, "nsalvarcenario", "nao", False)
        End If
        If CheckBox2.Checked = True Then
            INIWrite(arquivo, vgauge, "salvarfiltros", "sim", False)
        Else
            INIWrite(arquivo, vgauge, "salvarfiltros", "nao", False)
        End If
        If CheckBox3.Checked = True Then
            INIWrite(arquivo, vgauge, "resume", "sim", False)
        Else
            INIWrite(arquivo, vgauge, "resume", "nao", False)
        End If

        INIWrite(arquivo, vgauge, "sordenar", CheckBox9.Checked, False)
        INIWrite(arquivo, vgauge, "negative", CheckBox10.Checked, False)
        ' otimizardt is written to both vPath and arquivo from the same CheckBox15.
        INIWrite(arquivo, vgauge, "otimizardt", CheckBox15.Checked, False)
        INIWrite(arquivo, vgauge, "logincenario", CheckBox35.Checked, False)
        INIWrite(arquivo, vgauge, "admexcluir", CheckBox24.Checked, False)
        INIWrite(arquivo, vgauge, "salvarpadrao", CheckBox25.Checked, False)
        INIWrite(arquivo, vgauge, "subtotals", CheckBox12.Checked, False)
        INIWrite(arquivo, vgauge, "bloquear", CheckBox6.Checked, False)
        INIWrite(arquivo, vgauge, "naoordenar", CheckBox13.Checked, False)

        ' The backup is taken after all layout keys are written and overwrites any older backup.
        ' It copies tpn's layout.ini, which throws if that file does not exist.
        File.Copy(pastaprojeto + "\" + pasta + "\ini\" + tpn + "\layout.ini", pastaprojeto + "\" + pasta + "\ini\" + tpn + "\layout Backup.ini", True)

        ' GridView1 is a WinForms DataGridView here. With no rows, the existing value and
        ' dimension files and the valorlinha key are left untouched.
        If GridView1.Rows.Count > 0 Then
            Dim op As String = pastaprojeto + "\" + pasta + "\ini\" + tpn + "\" + vgauge + "_valores.ini"
            Dim op2 As String = pastaprojeto + "\" + pasta + "\ini\" + tpn + "\" + vgauge + "_dimension.ini"
            Dim objWriter As New System.IO.StreamWriter(op, False, System.Text.Encoding.Default)
            Dim objWriter2 As New System.IO.StreamWriter(op2, False, System.Text.Encoding.Default)
            Dim rowX As DataGridViewRow
            Dim vlinha As String = ""
            For Each rowX In GridView1.Rows
                ' Field order is: column 0; column 1, or column 0 when column 1 is blank; columns
                ' 4 to 10; tipo, tooltip, gtotal, bloq, wrap, runn and showv; then column 3 last.
                ' A row named Vendas with an empty caption starts "Vendas;Vendas;". Values are not
                ' escaped, so a ";" inside a cell shifts the fields seen by readers.
                objWriter2.WriteLine(rowX.Cells(0).Value & ";" & IIf(Trim(rowX.Cells(1).Value) = "", rowX.Cells(0).Value, rowX.Cells(1).Value) & ";" & rowX.Cells(4).Value & ";" & rowX.Cells(5).Value & ";" & rowX.Cells(6).Value & ";" & rowX.Cells(7).Value & ";" & rowX.Cells(8).Value & ";" & rowX.Cells(9).Value & ";" & rowX.Cells(10).Value & ";" & rowX.Cells("tipo").Value & ";" & rowX.Cells("tooltip").Value & ";" & rowX.Cells("gtotal").Value & ";" & rowX.Cells("bloq").Value & ";" & rowX.Cells("wrap").Value & ";" & rowX.Cells("runn").Value & ";" & rowX.Cells("showv").Value & ";" & rowX.Cells(3).Value)
                ' tipo is passed through acha_idioma before comparing, so both "Valor" and
                ' "ValorLinha" rows also get a name;column 3;gtotal line in the values file.
                If acha_idioma(rowX.Cells("tipo").Value, Nothing, Nothing) = "Valor" Or acha_idioma(rowX.Cells("tipo").Value, Nothing, Nothing) = "ValorLinha" Then
                    objWriter.WriteLine(rowX.Cells(0).Value & ";" & rowX.Cells(3).Value & ";" & rowX.Cells("gtotal").Value)
                End If

                If acha_idioma(rowX.Cells("tipo").Value, Nothing, Nothing) = "ValorLinha" Then
                    If Trim(vlinha) <> "" Then
                        vlinha = vlinha + "|"
                    End If
                    vlinha = vlinha & rowX.Cells(0).Value
                End If
            Next
            objWriter.Close()
            objWriter2.Close()
            ' The switch is read from arquivo, section projeto, key <datasource>_msolap. Only the
            ' exact trimmed text "True" copies both files into datasources\<projeto>, named after
            ' ComboBox18's datasource and overwriting earlier copies.
            If Trim(INIRead(arquivo, projeto, ComboBox18.Text + "_msolap", "", False, False)) = "True" Then
                File.Copy(op2, pastaprojeto + "\datasources\" + projeto + "\" + ComboBox18.Text + "_dimension.ini", True)
                File.Copy(op, pastaprojeto + "\datasources\" + projeto + "\" + ComboBox18.Text + "_valores.ini", True)
            End If

            INIWrite(arquivo, vgauge, "valorlinha", vlinha, False)
        End If
        If GridView2.Rows.Count > 0 Then
            Dim op3 As String = pastaprojeto + "\" + pasta + "\ini\" + tpn + "\" + vgauge + "_formula.ini"
            Dim objWriter3 As New System.IO.StreamWriter(op3, False, System.Text.Encoding.Default)
            Dim rowX2 As DataGridViewRow
            ' EndEdit commits a cell still being edited, so a value typed without leaving the cell
            ' is included in the file.
            GridView2.EndEdit()
            Dim x As Integer = 0
            For Each rowX2 In GridView2.Rows
                ' Rows with a blank first cell are skipped, and x advances only on written lines,
                ' so keys stay contiguous. Rows "A", "", "B" give formula0 for A and formula1 for
                ' B.
                If Trim(rowX2.Cells(0).Value) <> "" Then
                    ' The line is comma-separated, so commas in the first cell become ";" to keep
                    ' the field count; the fourth field is always N. The other cells are written
                    ' unescaped.
                    objWriter3.WriteLine("formula" + Trim(x) + "," + Replace(rowX2.Cells(0).Value, ",", ";") + "," & rowX2.Cells(1).Value & ",N," & rowX2.Cells(2).Value & "," & rowX2.Cells(3).Value & "," & rowX2.Cells(4).Value & "," & rowX2.Cells(5).Value)
                    x = x + 1
                End If
            Next
            objWriter3.Close()
            If Trim(INIRead(arquivo, projeto, ComboBox18.Text + "_msolap", "", False, False)) = "True" Then
                ' The shared copy is named _formulas.ini, while the local file is _formula.ini.
                File.Copy(op3, pastaprojeto + "\datasources\" + projeto + "\" + ComboBox18.Text + "_formulas.ini", True)
            End If
        End If
        status.Text = acha_idioma("BI salvo.", Nothing, Nothing)
        Return result
    End Function

    ''' <summary>
    ''' Shows a message when the width is non-numeric while vcheia is enabled. The text is not
    ''' reverted, and the GoTo only jumps to the end of the handler.
    ''' </summary>
    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs)
        If Not IsNumeric(TextBox9.Text) And vcheia.Enabled = True Then
            status.Text = acha_idioma("Digite um nro valido.", Nothing, Nothing)
            GoTo skipfile2
        End If
skipfile2:
    End Sub

    ''' <summary>
    ''' Same check as the width handler, applied to the height box.
    ''' </summary>
    Private Sub TextBox10_TextChanged(sender As Object, e As EventArgs)
        If Not IsNumeric(TextBox10.Text) And vcheia.Enabled = True Then
            status.Text = acha_idioma("Digite um nro valido.", Nothing, Nothing)
            GoTo skipfile2
        End If
skipfile2:

    End Sub

    ''' <summary>
    ''' Checking vcheia disables the width and height boxes. Their current values are still written
    ''' by salva_chart.
    ''' </summary>
    Private Sub vcheia_CheckedChanged(sender As Object, e As EventArgs)
        If vcheia.Checked = True Then
            TextBox9.Enabled = False
            TextBox10.Enabled = False
        Else
            TextBox9.Enabled = True
            TextBox10.Enabled = True
        End If
    End Sub
End Class
