' Reads a query's result columns into the BI setup grids and builds connection strings for data
' files picked in a dialog. roda_query runs the query only to get its column schema. It sorts each
' column into text, value or date, merges in the value and dimension definitions that acha_valor
' and acha_dim return, and fills GridView1. It then loads formula rows into GridView2. Whether
' TextBox7 is blank picks one of two layouts throughout: blank uses ';'-separated definitions and
' per-tab ini formula files, while filled (the cube layout) uses ','-separated definitions and the
' cube folder's formula.txt. Open1_FileOk writes the connection string into TextBox3, which
' roda_query reads, and a starter query into TextBox1.
Imports System.IO
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Text
Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The warning depends on vcheia being enabled, not on whether it is checked.
    ''' </summary>
    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs)
        If IsNumeric(TextBox9.Text) = False And vcheia.Enabled Then
            status1.Text = (acha_idioma("Digite um nro valido.", Nothing, 0))
        End If
    End Sub
    Private Sub TextBox10_TextChanged(sender As Object, e As EventArgs)
        If IsNumeric(TextBox10.Text) = False And vcheia.Enabled Then
            status1.Text = (acha_idioma("Digite um nro valido.", Nothing, 0))
        End If
    End Sub
    ''' <summary>
    ''' Leaves the two number boxes editable only while vcheia is unchecked.
    ''' </summary>
    Private Sub vcheia_CheckedChanged(sender As Object, e As EventArgs)
        If vcheia.Checked Then
            TextBox9.Enabled = False
            TextBox10.Enabled = False
        Else
            TextBox9.Enabled = True
            TextBox10.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds GridView1, GridView2, ComboBox1, ComboBox16 and ComboBox19 from the schema of
    ''' queryr. Any exception is shown in a message box, and both connections are closed in Finally.
    ''' </summary>
    Public Sub roda_query(ByVal queryr As String)
        ' Only in the non-cube layout does "inner" anywhere in the lowercased query trigger the
        ' prompt; answering No returns before anything is cleared.
        If InStr(LCase(queryr), "inner") > 0 And Trim(TextBox7.Text) = "" Then
            If MessageBox.Show(Form.ActiveForm, (acha_idioma("Atenção, foi detectado o uso de INNER join que poderá degradar muito a performance do BI, deseja continuar mesmo assim?", Nothing, 0)), projeto, MessageBoxButtons.YesNo) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' ComboBox16 is cleared before the empty-query checks, so a blank query still empties it.
        ComboBox16.Items.Clear()
        Dim strconex As String = ""
        strconex = TextBox3.Text
        ' "propath" must be replaced before "path", because replacing "path" first would turn
        ' every "propath" into "pro" followed by the startup path.
        strconex = Replace(strconex, "propath", QuaviNoCubo.form1.propath)
        strconex = Replace(strconex, "path", Application.StartupPath)
        If queryr = "" Then
            Exit Sub
        End If
        If Trim(queryr) = "" Then
            Exit Sub
        End If
        Dim ocmd As Object = Nothing
        Dim ocon1 As Object = Nothing
        Try
            Dim vTypecon As String
            vTypecon = ""
            ' The connection type comes from ComboBox17's text; when it resolves to blank,
            ' le_conex is called with the connection string before connecting.
            vTypecon = QuaviNoCubo.form1.acha_tipoc(ComboBox17.Text)
            Dim stringconex As String
            ' A blank TextBox3 falls back to connstring().
            stringconex = IIf(Trim(strconex) = "", connstring(), strconex)
            If Trim(vTypecon) = "" Then
                le_conex(stringconex)
            End If
            Dim ocon
            ocon = oconexao(stringconex, "x", vTypecon, "")
            ocmd = ocommand("", ocon, "x", "", vTypecon, "")
            ' ADO.NET command timeouts are in seconds, so slow source queries are allowed a long
            ' run.
            ocmd.CommandTimeout = 5000
            ocmd.Connection.Open()
            ocon1 = oconexao(stringconex, "", vTypecon, "")
            ExecutaSQLDataReader(queryr, stringconex, vTypecon, False, ocon1)
            ocmd.commandtext = queryr
            ' The reader is closed straight after GetSchemaTable: only the column metadata
            ' (ColumnName, DataType) is used, never the data rows.
            Dim datareader As Object = ocmd.ExecuteReader
            Dim schemaTable As DataTable
            schemaTable = datareader.GetSchemaTable()
            datareader.close()
            ocon1.close()
            ' The combo lists are reset before the loop refills them; ComboBox19 always keeps a
            ' leading blank entry.
            Call monta_grid()
            ComboBox1.Items.Clear()
            ComboBox19.Items.Clear()
            ComboBox19.Items.Add("")
            Dim valorlinha As String
            ' valorlinha is read from the vgauge section of the ini at vPath and marks value
            ' columns that must stay out of ComboBox16.
            valorlinha = Trim(INIRead(vPath, vgauge, "valorlinha", "", False, False))
            Dim tiposnumericos() As String
            ' The numeric type names are configurable per project and default to four substrings.
            tiposnumericos = Split(INIRead(spath, projeto, "nomesnumericos", "numeric,double,int,decimal", False, False), ",")
            For Each dataRow As DataRow In schemaTable.Rows
                Dim dadosvalor As String
                dadosvalor = acha_valor(Trim(dataRow.Item("ColumnName")), "")
                Dim tipoc As String
                tipoc = "Texto"
                ' Matching is a substring test on the lowercased type name. For example,
                ' "System.Int32" contains "int" and becomes "Valor", while "System.String" matches
                ' nothing and stays "Texto".
                For i = 0 To UBound(tiposnumericos)
                    If InStr(LCase(dataRow.Item("Datatype").ToString), Trim(LCase(tiposnumericos(i)))) > 0 Then
                        tipoc = "Valor"
                        Exit For
                    End If
                Next i
                ' Checked after the numeric loop, so any type name containing "date", such as
                ' "System.DateTime", ends as "Data".
                If InStr(LCase(dataRow.Item("Datatype").ToString), "date") > 0 Then
                    tipoc = "Data"
                End If
                Dim esimu As String = ""
                Dim fmt1 As String = ""
                ' A stored value definition overrides the schema type: the column becomes "Valor"
                ' unless its first field is listed in valorlinha.
                If dadosvalor <> "" Then
                    Dim Separador() As String
                    If Trim(TextBox7.Text) = "" Then
                        Separador = Split(dadosvalor, ";")
                    Else
                        Separador = Split(dadosvalor, ",")
                    End If
                    tipoc = "Valor"
                    Dim achou As Boolean = False
                    ' valorlinha is a "|"-separated list; a match on the entry's first field marks the
                    ' column as "ValorLinha", which keeps it out of ComboBox16.
                    For i12 As Integer = 0 To UBound(Split(valorlinha, "|"))
                        If Trim(Split(valorlinha, "|")(i12)) = Trim(Separador(0)) Then
                            achou = True
                            Exit For
                        End If
                    Next i12
                    If achou Then
                        tipoc = "ValorLinha"
                    End If
                    If tipoc = "Valor" Then
                        ComboBox16.Items.Add(Trim(Separador(0)))
                    End If
                    Dim hid1 As String = ""
                    If Trim(TextBox7.Text) <> "" Then
                        ' Cube value definitions hold the caption in field 3, an optional "S"
                        ' hidden/visible flag in field 4 and the decimal count in field 5. A
                        ' missing or non-numeric count becomes "2".
                        esimu = Separador(3)
                        If UBound(Separador) >= 4 Then
                            hid1 = Trim(Separador(4))
                        End If
                        If UBound(Separador) >= 5 Then
                            fmt1 = Trim(Separador(5))
                        End If
                        If IsNumeric(fmt1) = False Then
                            fmt1 = "2"
                        End If
                        If hid1 = "S" Then
                            hid1 = "Valor visivel"
                        Else
                            hid1 = ""
                        End If
                        Try
                            Dim rowArray111 As String() = New String() {Trim(dataRow.Item("ColumnName")), esimu, tipoc, fmt1, "False", "", hid1, "N"}
                            Me.GridView1.Rows.Add(rowArray111)
                        Catch ex As Exception

                        End Try
                        ' In the cube layout a value column gets its 8-cell row here and skips the
                        ' dimension lookup entirely.
                        Continue For
                    Else
                        ' In the non-cube layout only the format (field 1) is kept, and the column
                        ' falls through to the dimension lookup, so its row carries this format.
                        fmt1 = Separador(1)
                    End If
                End If
                Dim dadosdim As String
                dadosdim = acha_dim(Trim(dataRow.Item("ColumnName")), "")
                Dim checketapa As String = "false"
                Dim nomeetp As String = ""
                Dim espec1 As String = "false"
                Dim filtrox As String = "false"
                Dim addtotax As String = "false"
                Dim addtotaltl As String = "false"
                Dim addsubx As String = "false"
                Dim fmtxs As String = ""
                Dim axyz1 As String = "false"
                Dim protegeda As String = "false"
                Dim matrix11 As String = ""
                Dim representaval As String = ""
                Dim repveztexto As String = ""
                checketapa = ""

                ' Columns with a dimension definition are also offered in ComboBox1.
                If dadosdim <> "" Then
                    ComboBox1.Items.Add(Trim(dataRow.Item("ColumnName")))
                    Dim Separdim() As String
                    If Trim(TextBox7.Text) = "" Then
                        Separdim = Split(dadosdim, ";")
                    Else
                        Separdim = Split(dadosdim, ",")
                    End If
                    esimu = Separdim(1)
                    ' Non-cube dimension definitions are positional, fields 2 to 15. A definition
                    ' with fewer fields keeps the defaults set above for the missing ones, and
                    ' field 9 can override the type chosen from the schema.
                    If Trim(TextBox7.Text) = "" Then
                        If UBound(Separdim) >= 2 Then
                            checketapa = Trim(Separdim(2))
                        End If
                        If UBound(Separdim) >= 3 Then
                            nomeetp = Trim(Separdim(3))
                        End If
                        If UBound(Separdim) >= 4 Then
                            espec1 = Trim(Separdim(4))
                        End If
                        If UBound(Separdim) >= 5 Then
                            filtrox = Trim(Separdim(5))
                        End If
                        If UBound(Separdim) >= 6 Then
                            addtotax = Trim(Separdim(6))
                        End If
                        If UBound(Separdim) >= 7 Then
                            addtotaltl = Trim(Separdim(7))
                        End If
                        If UBound(Separdim) >= 8 Then
                            addsubx = Trim(Separdim(8))
                        End If
                        If UBound(Separdim) >= 9 Then
                            tipoc = Trim(Separdim(9))
                        End If
                        If UBound(Separdim) >= 10 Then
                            fmtxs = Trim(Separdim(10))
                        End If
                        If UBound(Separdim) >= 11 Then
                            axyz1 = Trim(Separdim(11))
                        End If
                        If UBound(Separdim) >= 12 Then
                            protegeda = Trim(Separdim(12))
                        End If
                        If UBound(Separdim) >= 13 Then
                            matrix11 = Trim(Separdim(13))
                        End If
                        If UBound(Separdim) >= 14 Then
                            representaval = Trim(Separdim(14))
                        End If
                        If UBound(Separdim) >= 15 Then
                            repveztexto = Trim(Separdim(15))
                        End If
                        ' Flags are normalised to the text "True"/"False": "S" or "True" gives
                        ' "True", and blank optional flags become "False".
                        If Trim(checketapa) = "S" Or checketapa = "True" Then
                            checketapa = "True"
                        Else
                            checketapa = "False"
                        End If
                        If Trim(espec1) = "" Then
                            espec1 = "False"
                        End If
                        If Trim(filtrox) = "" Then
                            filtrox = "False"
                        End If
                        If Trim(addtotax) = "" Then
                            addtotax = "False"
                        End If
                        If Trim(addtotaltl) = "" Then
                            addtotaltl = "False"
                        End If
                        If Trim(addsubx) = "" Then
                            addsubx = "False"
                        End If
                        If Trim(representaval) = "" Then
                            representaval = "False"
                        End If
                        If Trim(repveztexto) = "" Then
                            repveztexto = "False"
                        End If
                        ' The 19 cells follow GridView1's non-cube column order; the 12th and 13th
                        ' cells are left Nothing.
                        Dim rowArray1 As String() = New String() {Trim(dataRow.Item("ColumnName")), esimu, tipoc, fmt1, checketapa, nomeetp, espec1, filtrox, addtotax, addtotaltl, addsubx, Nothing, Nothing, fmtxs, axyz1, protegeda, matrix11, representaval, repveztexto}
                        Me.GridView1.Rows.Add(rowArray1)
                    Else
                        ' Cube dimension definitions use different positions: 2 is the placement,
                        ' 4 a representation flag, 5 the name, 6 the stage flag, 7 an extra value
                        ' and 9 the type.
                        Dim ordemitem As String = ""
                        Dim repr5 As String = "N"
                        Dim repr6 As String = ""
                        If UBound(Separdim) >= 2 Then
                            ordemitem = Trim(Separdim(2))
                        End If
                        If UBound(Separdim) >= 5 Then
                            nomeetp = Trim(Separdim(5))
                        End If
                        If UBound(Separdim) >= 4 Then
                            repr5 = Trim(Separdim(4))
                        End If
                        If UBound(Separdim) >= 7 Then repr6 = Trim(Separdim(7))
                        If UBound(Separdim) >= 9 Then
                            tipoc = Trim(Separdim(9))
                        End If
                        ' Blank or "False" becomes "N"; any other text, such as "True" or "S",
                        ' becomes "S".
                        If Trim(repr5) = "" Or repr5 = "False" Then
                            repr5 = "N"
                        Else
                            repr5 = "S"
                        End If
                        ' Placement "0" maps to the text for row, "1" to column, and anything
                        ' else, including a missing field, to outside the cube.
                        If ordemitem = "0" Then
                            ordemitem = acha_idioma("Linha", Nothing, 0)
                        ElseIf ordemitem = "1" Then
                            ordemitem = acha_idioma("Coluna", Nothing, 0)
                        Else
                            ordemitem = acha_idioma("Fora do cubo", Nothing, 0)
                        End If
                        If UBound(Separdim) >= 6 Then
                            checketapa = Trim(Separdim(6))
                        End If
                        If Trim(checketapa) = "S" Or checketapa = "True" Then
                            checketapa = "True"
                        Else
                            checketapa = "False"
                        End If
                        Try
                            Dim rowArray As String() = New String() {Trim(dataRow.Item("ColumnName")), esimu, tipoc, fmt1, checketapa, nomeetp, ordemitem, repr5, repr6}
                            Me.GridView1.Rows.Add(rowArray)
                        Catch ex1 As Exception
                        End Try
                    End If
                Else
                    ' With no dimension definition, a non-cube row gets an empty caption and
                    ' format and every flag "False". axyz1 and protegeda keep their lowercase
                    ' "false" defaults.
                    If Trim(TextBox7.Text) = "" Then
                        espec1 = "False"
                        filtrox = "False"
                        addtotax = "False"
                        addtotaltl = "False"
                        addsubx = "False"
                        fmtxs = ""
                        If Trim(representaval) = "" Then representaval = "False"
                        If Trim(repveztexto) = "" Then repveztexto = "False"
                        Try
                            Dim rowArray1 As String() = New String() {Trim(dataRow.Item("ColumnName")), "", tipoc, "", "false", "", espec1, filtrox, addtotax, addtotaltl, addsubx, Nothing, Nothing, fmtxs, axyz1, protegeda, matrix11, representaval, repveztexto}
                            Me.GridView1.Rows.Add(rowArray1)
                        Catch ex As Exception
                        End Try
                    Else
                        ' A cube column with no definition is placed outside the cube with
                        ' representation "S".
                        Dim rowArray1 As String() = New String() {Trim(dataRow.Item("ColumnName")), "", tipoc, "", "false", "", acha_idioma("Fora do cubo", Nothing, 0), "S"}
                        Me.GridView1.Rows.Add(rowArray1)
                    End If
                End If
            Next
            ' Mono opens the first cell's editor (EditOnEnter) empty as the rows are added: reload it.
            Me.GridView1.RefreshEdit()
            ocmd.Connection.close()
            Dim abaformula As String
            ' The formula folder defaults to the selected tab's position, e.g. index 0 gives
            ' "Tabpage1". A positive number from acha_tabn for tabp's text replaces it, and a
            ' failed conversion keeps the default.
            abaformula = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
            Try
                Dim tabnum As Integer = Trim(form1.acha_tabn(tabp.Text))
                If tabnum > 0 Then
                    abaformula = "Tabpage" & Trim(tabnum)
                End If
            Catch ex As Exception
            End Try
            'formula
            If Trim(TextBox7.Text) = "" Then
                ' Non-cube formulas live per tab and per gauge.
                Dim arqcarga As String = Application.StartupPath & "\" & pasta & "\ini\" & abaformula & "\" & vgauge & "_formula.ini"
                If IO.File.Exists(arqcarga) Then
                    Using sr1000 As New StreamReader(arqcarga, Encoding.Default)
                    Do While sr1000.Peek <> -1
                        Dim linha20 As String = sr1000.ReadLine()
                        ' Each line is comma-split. Field 0 is ignored, fields 1 and 2 fill the
                        ' first two cells, and field 4 is the decimal count (default "2"). Fields
                        ' 5 and 6 are optional.
                        Dim partesformula() As String = Split(linha20, ",")
                        Dim valrepr As String = ""
                        Dim rep6 As String = ""
                        Dim rep7 As String = ""
                        If UBound(partesformula) >= 4 Then
                            valrepr = Trim(partesformula(4))
                        End If
                        If UBound(partesformula) >= 5 Then
                            rep6 = Trim(partesformula(5))
                        End If
                        If UBound(partesformula) >= 6 Then
                            rep7 = Trim(partesformula(6))
                        End If
                        If Trim(valrepr) = "" Then
                            valrepr = "2"
                        End If
                        Dim rowArray1 As String() = New String() {Trim(partesformula(1)), Trim(partesformula(2)), valrepr, rep6, rep7}
                        Me.GridView2.Rows.Add(rowArray1)
                    Loop
                    End Using
                Else
                    ' Without a formula file, one empty row is added so GridView2 has a row to
                    ' edit.
                    Dim rowArray1 As String() = New String() {"", "", "", "false", "", ""}
                    Me.GridView2.Rows.Add(rowArray1)
                End If
            Else
                ' Cube formulas come from formula.txt in the cube's folder under
                ' form1.caminhocubo; when that file is absent, GridView2 gets no rows.
                Dim arqcarga11 As String = form1.caminhocubo & "\" & TextBox7.Text & "\formula.txt"
                If IO.File.Exists(arqcarga11) Then
                    Using sr1000s As New StreamReader(arqcarga11, Encoding.Default)
                    Do While sr1000s.Peek <> -1
                        Dim linha20 As String = sr1000s.ReadLine()
                        Dim partesformula() As String = Split(linha20, ",")
                        Dim valrepr As String = ""
                        If UBound(partesformula) >= 4 Then
                            valrepr = Trim(partesformula(4))
                        End If
                        If Trim(valrepr) = "" Then
                            valrepr = "2"
                        End If
                        Dim rowArray1 As String() = New String() {Trim(partesformula(1)), Trim(partesformula(2)), valrepr, "false"}
                        ' Mono throws on values beyond the grid's columns (cube mode has three); .NET drops them.
                        Me.GridView2.Rows.Add(rowArray1.Take(GridView2.Columns.Count).ToArray())
                    Loop
                    End Using
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        Finally
            ' Runs on both success and error, so the connections opened above are released even
            ' when a row or file step throws.
            If ocmd IsNot Nothing AndAlso ocmd.Connection IsNot Nothing Then ocmd.Connection.Close()
            If ocon1 IsNot Nothing Then ocon1.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Picks the connection string from the chosen file's path and proposes a query. The "mdb" and
    ''' "txt" branches also fill in the table or file name.
    ''' </summary>
    Private Sub Open1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Open1.FileOk
        Dim strx As String = Open1.FileName.ToString
        ' "xls" is tested with "xlsx" excluded because "xlsx" contains "xls"; the later "xlsx"
        ' branch handles those files.
        If InStr(LCase(strx), "xls") > 0 And InStr(LCase(strx), "xlsx") = 0 Then
            TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strx & ";Extended Properties='Excel 8.0;HDR=YES;IMEX=1;'"
            TextBox1.Text = "Select * from [pasta$] <--- " & acha_idioma("substitua o nome da pasta da sua planilha (retire essa obs.)", Nothing, 0)
        ElseIf InStr(LCase(strx), "xlsx") > 0 Then
            TextBox3.Text = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & strx & ";Extended Properties='Excel 12.0;HDR=YES'"
            TextBox1.Text = "Select * from [pasta$] <--- " & acha_idioma("substitua o nome da pasta da sua planilha (retire essa obs.)", Nothing, 0)
        ElseIf InStr(LCase(strx), "mdb") > 0 Then
            TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strx
            ' Form_tabela receives the connection and, after its dialog closes, returns the chosen
            ' table through its Tag; an empty Tag leaves a placeholder query.
            Form_tabela.conexaot = TextBox3.Text
            Form_tabela.ShowDialog()
            If Form_tabela.Tag <> "" Then
                TextBox1.Text = "Select * from " & Form_tabela.Tag
            Else
                TextBox1.Text = "Select * from sua(s) tabela(s) <--- " & acha_idioma("substitua o nome da tabela por sua QUERY (retire essa obs.)", Nothing, 0)
            End If
        ElseIf InStr(LCase(strx), "txt") > 0 Then
            Dim nomearq As String = ""
            ' Scans back to the last backslash to split the path, e.g. "C:\dados\vendas.txt" gives
            ' file name "vendas.txt" and folder "C:\dados\".
            For i = Len(strx) To 1 Step -1
                If Mid(strx, i, 1) = "\" Then
                    nomearq = Mid(strx, i + 1)
                    Exit For
                End If
            Next
            If Trim(nomearq) <> "" Then
                strx = Replace(strx, nomearq, "")
            End If
            ' For delimited text the data source is the folder and the file name serves as the
            ' table in the query.
            TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strx & ";Extended Properties='text;HDR=Yes;FMT=Delimited'"
            TextBox1.Text = "Select * from " & nomearq
        End If
    End Sub
    ''' <summary>
    ''' Both menu handlers only close the form.
    ''' </summary>
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub SairToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
End Class
