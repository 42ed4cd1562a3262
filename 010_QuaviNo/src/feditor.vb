' Edits three kinds of project settings in one grid, with the mode picked by three radio buttons:
' per-field queries kept in each tab's layout.ini or a .memo file, per-cell sheet queries kept in
' layout_<sheet>.ini files, and a list of variables kept in a pipe-separated text file. Each mode
' has a loader (querys, planilhas, variaveis) that builds a DataTable and binds it to GridView1.
' The save menu reads the cells back by fixed position, so each loader's column order and the
' matching save branch must stay in step. Paths are built from form1.pastaprojeto with the shared
' pasta and projeto values. The query of the current row can be edited through Form16_qbuilder by
' passing text in and out through its Tag. In variable mode, a link column opens form_dashb to
' edit, test and store a datasource.
Imports System.IO
Public Class feditor

    ''' <summary>
    ''' If RadioButton1 was not checked yet, checking it raises RadioButton1_CheckedChanged, which
    ''' loads the field queries once; querys is then called again here, so field mode is always
    ''' loaded on open. The grid height is kept 250 pixels below the form height to leave room for
    ''' the other controls.
    ''' </summary>
    Private Sub feditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = form1.Text
        GridView1.ContextMenuStrip = ContextMenuStrip1
        RadioButton1.Checked = True
        GridView1.Height = Me.Height - 250
        querys()
        Label7.Text = ""
    End Sub

    ''' <summary>
    ''' Keeps the grid 250 pixels shorter and 100 pixels narrower than the form, matching the sizing
    ''' done on load.
    ''' </summary>
    Private Sub feditor_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        GridView1.Height = Me.Height - 250
        GridView1.Width = Me.Width - 100
    End Sub

    ''' <summary>
    ''' Writes the grid back in the format of whichever mode is checked, reading cells by the column
    ''' positions its loader set up. Any exception is shown and ends the method without the success
    ''' message, so rows before the failing one stay written.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Try
            ' Commits the cell still being edited, so its typed text is in Value before the rows
            ' are read.
            Me.GridView1.EndEdit()
            If RadioButton1.Checked Then


                ' Field mode columns are 0 tab, 1 field (the section name), 2 description (saved
                ' as "id"), 3 query text and 4 the hidden raw "value". CStr on a DBNull cell
                ' throws here, which the outer Catch reports.
                For i = 0 To GridView1.Rows.Count - 1
                    ' The grid's blank entry row has no data and is skipped.
                    If GridView1.Rows(i).IsNewRow Then Continue For
                    Dim key As String
                    Dim keyvalue As String
                    Dim keyid As String
                    Dim keystring As String

                    key = Trim(CStr(GridView1.Rows.Item(i).Cells(1).Value))
                    keyvalue = Trim(CStr(GridView1.Rows.Item(i).Cells(3).Value))
                    keyid = Trim(CStr(GridView1.Rows.Item(i).Cells(2).Value))
                    keystring = Trim(CStr(GridView1.Rows.Item(i).Cells(4).Value))
                    Dim sArquivo As String = form1.pastaprojeto & "\" & pasta & "\ini\" & Trim(CStr(GridView1.Rows.Item(i).Cells(0).Value)) & "\layout.ini"
                    ' When the raw value names a memo, the query goes to a file instead of the
                    ' INI. For example, "campo1_memo" in tabpage2 writes the text to
                    ' tabpage2\campo1.memo, and the "value" key is left as it was, so it keeps
                    ' pointing at that memo.
                    If InStr(LCase(keystring), "_memo") > 0 Then
                        Dim filename As String = form1.pastaprojeto & "\" & pasta & "\ini\" & Trim(CStr(GridView1.Rows.Item(i).Cells(0).Value)) & "\" & Replace(keystring, "_memo", ".memo")
                        Dim objWriter As New System.IO.StreamWriter(filename, False)
                        objWriter.WriteLine(keyvalue)
                        objWriter.Close()
                    Else
                        INI.INIWrite(sArquivo, key, "value", keyvalue, False)
                    End If

                    ' The description is stored under "id" in both branches.
                    INI.INIWrite(sArquivo, key, "id", keyid, False)
                Next
            ElseIf RadioButton2.Checked Then
                ' Sheet mode columns are 0 tab, 1 sheet, 2 row, 3 column, 4 query and 5
                ' alternative connection. Each row goes to that tab's layout_<sheet>.ini under a
                ' section named after the sheet.
                For i = 0 To GridView1.Rows.Count - 1
                    If GridView1.Rows(i).IsNewRow Then Continue For
                    Dim key As String
                    Dim keyvalue As String
                    Dim keyid As String
                    Dim keystring As String
                    Dim keyrow As String

                    key = Trim(CStr(GridView1.Rows.Item(i).Cells(1).Value))
                    keyvalue = Trim(CStr(GridView1.Rows.Item(i).Cells(3).Value))
                    keyid = Trim(CStr(GridView1.Rows.Item(i).Cells(2).Value))
                    keystring = Trim(CStr(GridView1.Rows.Item(i).Cells(4).Value))
                    keyrow = Trim(CStr(GridView1.Rows.Item(i).Cells(5).Value))
                    Dim sArquivo As String = form1.pastaprojeto & "\" & pasta & "\ini\" & Trim(CStr(GridView1.Rows.Item(i).Cells(0).Value)) & "\layout_" & key & ".ini"
                    ' The keys combine column then row. Column "B" and row "3" give "v_B_3" for
                    ' the query and "c_B_3" for the connection, which is the layout planilhas
                    ' splits apart again.
                    INI.INIWrite(sArquivo, key, "v_" & Trim(keyvalue) & "_" & Trim(keyid), Trim(keystring), False)
                    INI.INIWrite(sArquivo, key, "c_" & Trim(keyvalue) & "_" & Trim(keyid), Trim(keyrow), False)
                Next
            ElseIf RadioButton3.Checked Then
                ' Opening with append False truncates the file at once. Errors inside the loop are
                ' passed on after Finally closes the writer, so a failure leaves only the lines
                ' written so far and is reported.
                Dim objWriter As New System.IO.StreamWriter(form1.pastaprojeto & "\TXTs\variaveis_" & projeto & ".txt", False)
                Try
                    ' The loop stops one short of Rows.Count and leaves out the last row, where
                    ' the grid's new-row entry sits when adding rows is allowed.
                    For i = 0 To GridView1.Rows.Count - 2
                        Dim key As String
                        Dim keys As String
                        key = Trim(CStr(GridView1.Rows.Item(i).Cells(0).Value))
                        keys = ""
                        ' CStr throws on a DBNull group cell, such as one in a row typed in, so
                        ' the group falls back to "". The datasource cell below uses
                        ' Convert.ToString, which gives "" for DBNull without a Try.
                        Try
                            keys = Trim(CStr(GridView1.Rows.Item(i).Cells(1).Value))
                        Catch ex As Exception

                        End Try
                        If Trim(key) <> "" Then
                            ' Each line is name|datasource|group, for example
                            ' "total|vendas|resumo", the order variaveis splits. Rows with a blank
                            ' name are dropped.
                            objWriter.WriteLine(key & "|" & Trim(Convert.ToString(GridView1.Rows.Item(i).Cells(2).Value)) & "|" & keys)
                        End If
                    Next
                Finally
                    objWriter.Close()
                End Try
            End If
        Catch ex As Exception
            ' Exit Sub keeps the success message below from showing after a failure.
            MessageBox.Show(Form.ActiveForm, ex.Message)
            Exit Sub
        End Try
        MessageBox.Show(Form.ActiveForm, "Dados gravados com sucesso.")
    End Sub
    ''' <summary>
    ''' Builds the field-mode table. For each numbered tab folder it scans layout.ini for section
    ''' headers and re-reads each section's keys through INI.INIRead.
    ''' </summary>
    Public Sub querys()
        Dim dt As New DataTable()
        dt.Columns.Add("tabpage", GetType(String))
        dt.Columns.Add("campo", GetType(String))
        dt.Columns.Add("descr", GetType(String))
        dt.Columns.Add("query", GetType(String))
        dt.Columns.Add("querym", GetType(String))

        Dim found As Boolean
        Dim ipos As Integer
        Dim [cChar] As String
        Dim currentSec As String
        Dim tabps As String
        Dim dr As DataRow
        Dim sPath As String = form1.pconfig()
        ' The tab count comes from the project's section in the main configuration file.
        tabps = INI.INIRead(sPath, projeto, "tabpages", "", False, False)
        found = False
        Try
            ' Val of a missing or non-numeric count gives 0, so the loop runs no times and an
            ' empty table is bound.
            For nTabp As Integer = 1 To CInt(Val(tabps))
                Dim sFileName As String = form1.pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(nTabp) & "\layout.ini"
                ' Tabs without a layout.ini are skipped, and the numbering carries on to the next
                ' tab.
                If File.Exists(form1.pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(nTabp) & "\layout.ini") Then
                    Dim objReader As StreamReader
                    objReader = File.OpenText(sFileName)
                    Try
                    Do While objReader.Peek() <> -1
                        [cChar] = objReader.ReadLine()
                        ' Only lines starting with "[" are used. Key lines are read through
                        ' INI.INIRead per section, not parsed here.
                        If Mid([cChar], 1, 1) = "[" Then
                            ipos = InStr([cChar], "]")
                            ' "[campo1]" gives ipos 8 and section "campo1". A "[" line without "]"
                            ' makes ipos 0, so Mid gets a negative length and throws, and the
                            ' Catch then skips the rest of that tab.
                            currentSec = Trim(Mid([cChar], 2, ipos - 2))
                            ' data table
                            If Trim(INI.INIRead(sFileName, currentSec, "value", "", False, False)) <> "" Then
                                ' A row is added only for sections whose "value" is not blank, so
                                ' sections that hold only other keys do not appear.
                                dr = dt.NewRow()
                                dr("tabpage") = "tabpage" & Trim(nTabp)
                                dr("campo") = Trim(currentSec)
                                dr("descr") = Trim(INI.INIRead(sFileName, currentSec, "id", "", False, False))
                                Dim bMemo As String = Trim(INI.INIRead(sFileName, currentSec, "value", "", False, False))
                                dr("querym") = bMemo
                                ' A raw value containing "_memo" points at a memo file. The grid
                                ' shows the file's text, and the raw value stays in the hidden
                                ' last column for the save.
                                If InStr(LCase(bMemo), "_memo") > 0 Then
                                    Dim filename As String = form1.pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(nTabp) & "\" & Replace(bMemo, "_memo", ".memo")
                                    Dim objReader3 As New StreamReader(filename)
                                    Dim retmemo As String = ""
                                    Do While objReader3.Peek() <> -1
                                        ' Each line gets a leading space, so the lines "SELECT a"
                                        ' and "FROM t" become " SELECT a FROM t". A multi-line
                                        ' memo comes back as one line and is saved that way.
                                        retmemo = retmemo & " " & objReader3.ReadLine()
                                    Loop
                                    objReader3.Close()
                                    dr("query") = retmemo
                                Else
                                    dr("query") = bMemo
                                End If
                                dt.Rows.Add(dr)
                            End If
                        End If

                    Loop
                    Catch Ex As Exception
                        ' A failure in one tab is shown and closes that tab's file. The scan then
                        ' goes on with the next tab.
                        MessageBox.Show(Form.ActiveForm, Ex.Message)
                    Finally
                        objReader.Close()
                    End Try

                End If
            Next
        Catch Ex As Exception
            ' Catches failures outside the per-tab handler, such as CInt overflowing on a huge tab
            ' count. The table built so far is still bound below.
            MessageBox.Show(Form.ActiveForm, Ex.Message)
        End Try
        ' The header and width indexes follow the DataTable column order: tabpage, campo, descr,
        ' query and querym.
        GridView1.DataSource = dt
        GridView1.Columns(0).HeaderText = "Aba"
        GridView1.Columns(1).HeaderText = "Nome campo"
        GridView1.Columns(2).HeaderText = "Descrição"
        GridView1.Columns(3).HeaderText = "Query"
        GridView1.Columns(2).Width = 500
        GridView1.Columns(3).Width = 700
        ' A width of 0 keeps the raw value column out of sight. It still holds the value that the
        ' save checks for "_memo".
        GridView1.Columns(4).Width = 0

    End Sub

    ''' <summary>
    ''' This runs both when the button is checked and when it is unchecked. Clearing drops the
    ''' previous mode's columns, including the link column variaveis adds, and the table is rebuilt
    ''' only on checking.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        GridView1.Columns.Clear()
        If RadioButton1.Checked Then
            querys()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as field mode: clear on every change, and load the sheet table only when
    ''' checked.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        GridView1.Columns.Clear()
        If RadioButton2.Checked Then
            planilhas()
        End If
    End Sub
    ''' <summary>
    ''' Builds the sheet-mode table. Each section header in a tab's layout.ini names a sheet, and
    ''' its cell queries are read from the layout_&lt;sheet&gt;.ini file beside it.
    ''' </summary>
    Public Sub planilhas()
        Dim dt As New DataTable()
        dt.Columns.Add("tabpage", GetType(String))
        dt.Columns.Add("planilha", GetType(String))
        dt.Columns.Add("linha", GetType(String))
        dt.Columns.Add("coluna", GetType(String))
        dt.Columns.Add("query", GetType(String))
        dt.Columns.Add("conex", GetType(String))
        Dim found As Boolean
        Dim ipos As Integer
        Dim [cChar] As String
        Dim currentSec As String
        Dim tabps As String
        Dim dr As DataRow
        Dim sPath As String = form1.pconfig()
        tabps = INI.INIRead(sPath, projeto, "tabpages", "", False, False)
        found = False
        Try
            For nTabp As Integer = 1 To CInt(Val(tabps))
                Dim sFileName As String = form1.pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(nTabp) & "\layout.ini"
                If File.Exists(form1.pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(nTabp) & "\layout.ini") Then
                    Dim objReader As StreamReader
                    objReader = File.OpenText(sFileName)
                    Try
                    Do While objReader.Peek() <> -1
                        [cChar] = objReader.ReadLine()
                        If Mid([cChar], 1, 1) = "[" Then
                            ipos = InStr([cChar], "]")
                            currentSec = Trim(Mid([cChar], 2, ipos - 2))
                            ' Sections without their own layout_ file add no rows.
                            Dim planilha As String = form1.pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(nTabp) & "\layout_" & currentSec & ".ini"
                            If File.Exists(planilha) Then
                                Using objReader2 As StreamReader = New StreamReader(planilha)
                                ' The first line is skipped, since it is the section header that
                                ' the save writes under the sheet name.
                                If objReader2.Peek() <> -1 Then
                                    objReader2.ReadLine()
                                End If
                                ' Lines are taken two at a time: the first as the query key and
                                ' the second as its connection. This matches the v_ then c_ order
                                ' in which the save writes each cell.
                                Do While objReader2.Peek() <> -1
                                    Dim query As String = ""
                                    Dim row As String = ""
                                    Dim coluna As String = ""

                                    Dim str As String = objReader2.ReadLine()
                                    ' When the file has an odd number of lines, the last ReadLine
                                    ' returns Nothing. InStr on it returns 0, so the connection
                                    ' becomes "".
                                    Dim str2 As String = objReader2.ReadLine()
                                    Dim ret1 As Integer
                                    Dim par2 As Integer
                                    ' The search starts at character 3 to pass the "v_" prefix.
                                    ' "v_B_3=xyz" gives ret1 6, Mid(...,3,3) gives "B_3", and
                                    ' splitting that gives column "B" and row "3".
                                    ret1 = InStr(3, str, "=")
                                    If ret1 > 0 Then
                                        Dim temp As String = Mid(Trim(str), 3, ret1 - 3)
                                        Dim Result As String() = Split(temp, "_")
                                        coluna = Trim(Result(0))
                                        ' A key without "_" leaves Result with one element, so
                                        ' this throws. The Catch then skips the rest of that tab,
                                        ' and the grid shows the rows read so far.
                                        row = Trim(Result(1))
                                        par2 = InStr(str, "=")
                                        ' Everything after the first "=" is passed through
                                        ' decifrar, so "=" signs inside the value are kept.
                                        query = decifrar(Trim(Mid(str, par2 + 1)))
                                        ' data table
                                        dr = dt.NewRow()
                                        dr("tabpage") = "tabpage" & Trim(nTabp)
                                        dr("planilha") = Trim(currentSec)
                                        dr("linha") = Trim(row)
                                        dr("coluna") = Trim(coluna)
                                        dr("query") = query

                                        ' The connection line is handled the same way. A line
                                        ' without "=" leaves the connection empty.
                                        ret1 = InStr(str2, "=")
                                        If ret1 > 0 Then
                                            str2 = decifrar(Mid(Trim(str2), ret1 + 1))
                                            dr("conex") = str2
                                        Else
                                            dr("conex") = ""
                                        End If

                                        dt.Rows.Add(dr)
                                    End If
                                Loop
                                objReader2.Close()
                                End Using
                            End If
                        End If
                    Loop
                    Catch Ex As Exception
                        MessageBox.Show(Form.ActiveForm, Ex.Message)
                    Finally
                        objReader.Close()
                    End Try

                End If
            Next
        Catch Ex As Exception
            MessageBox.Show(Form.ActiveForm, Ex.Message)
        End Try
        ' The header indexes follow the DataTable order: tabpage, planilha, linha, coluna, query
        ' and conex.
        GridView1.DataSource = dt
        GridView1.Columns(0).HeaderText = "Aba"
        GridView1.Columns(1).HeaderText = "Planilha"
        GridView1.Columns(2).HeaderText = "Linha"
        GridView1.Columns(3).HeaderText = "Coluna"
        GridView1.Columns(4).HeaderText = "Query"
        GridView1.Columns(5).HeaderText = "Conexão (alternativa, opcional)"
        GridView1.Columns(4).Width = 600
        GridView1.Columns(5).Width = 600


    End Sub

    ''' <summary>
    ''' Unlike the other two handlers, this one neither checks Checked nor clears columns, so it
    ''' also runs when this button is unchecked.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        variaveis()
    End Sub
    ''' <summary>
    ''' Builds the variable table from TXTs\variaveis_&lt;project&gt;.txt, then appends a link
    ''' column that opens the datasource editor. When the file is missing, only the headers and the
    ''' link column appear.
    ''' </summary>
    Public Sub variaveis()
        Dim dt As New DataTable()
        dt.Columns.Add("nome", GetType(String))
        dt.Columns.Add("grupo", GetType(String))
        dt.Columns.Add("query", GetType(String))
        Dim [cChar] As String
        Dim dr As DataRow
        If File.Exists(form1.pastaprojeto & "\TXTs\variaveis_" & projeto & ".txt") Then
            Dim filename As String = form1.pastaprojeto & "\TXTs\variaveis_" & projeto & ".txt"
            Dim objReader As StreamReader = File.OpenText(filename)
            ' A line "total|vendas|resumo" gives name "total", datasource "vendas" and group
            ' "resumo". A line without "|" gives only a name.
            Do While objReader.Peek() <> -1
                [cChar] = objReader.ReadLine
                Dim matches() As String = Split([cChar], "|")
                Dim object_name As String = Trim(matches(0))
                dr = dt.NewRow()
                dr("nome") = Trim(object_name)
                ' The datasource is taken from the second field and the group from the third.
                dr("query") = If(UBound(matches) >= 1, Trim(matches(1)), "")
                If UBound(matches) >= 2 Then
                    dr("grupo") = Trim(matches(2))
                End If
                dt.Rows.Add(dr)
            Loop
            objReader.Close()
        End If
        Me.GridView1.DataSource = dt
        GridView1.Columns(0).HeaderText = "Nome variável"
        GridView1.Columns(1).HeaderText = "Grupo (opcional, ja deve existir)"
        GridView1.Columns(2).HeaderText = "Datasource"
        GridView1.Columns(2).Width = 400
        ' Add Link Column to Grid.
        Dim MyLink As DataGridViewLinkColumn
        ' UseColumnTextForLinkValue makes every cell show the same link text instead of a bound
        ' value.
        MyLink = New DataGridViewLinkColumn
        With MyLink
            .HeaderText = "Novo Datasource"
            .Name = "datasource"
            .Text = "Novo datasource"
            .UseColumnTextForLinkValue = True
        End With
        ' Inserting at Count puts the link column at index 3, the index CellContentClick checks
        ' for.
        GridView1.Columns.Insert(GridView1.Columns.Count, MyLink)

    End Sub

    Private Sub DicionárioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DicionárioToolStripMenuItem.Click
        ' Picks the query column for the mode: 2 for variables, 4 for sheets and 3 for fields.
        ' These are the same indexes the save reads.
        Dim col As Integer = If(RadioButton3.Checked, 2, If(RadioButton2.Checked, 4, 3))
        ' The cell text goes to the builder through its Tag. Convert.ToString turns a DBNull cell
        ' into "".
        Form16_qbuilder.Tag = Trim(Convert.ToString(GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(col).Value))
        Form16_qbuilder.ShowDialog()
        ' The builder's Tag is read back after the dialog. An empty Tag leaves the cell unchanged,
        ' so clearing a query through the builder is not possible.
        If (Form16_qbuilder.Tag <> "") Then
            GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(col).Value = Form16_qbuilder.Tag
        End If
    End Sub

    Private Sub GridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridView1.CellContentDoubleClick
        ' Uses the same column choice and Tag round trip as the menu items. The row is taken from
        ' CurrentCell rather than from the event arguments.
        If RadioButton3.Checked Then
            ' The datasource cell of a row typed in holds DBNull; IIf turns that into "".
            Form16_qbuilder.Tag = IIf(IsDBNull(GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(2).Value), "", GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(2).Value)
        ElseIf RadioButton2.Checked Then
            Form16_qbuilder.Tag = Trim(CStr(GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(4).Value))
        Else
            Form16_qbuilder.Tag = Trim(CStr(GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(3).Value))
        End If
        Form16_qbuilder.ShowDialog()
        If RadioButton3.Checked Then
            If (Form16_qbuilder.Tag <> "") Then
                GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(2).Value = Form16_qbuilder.Tag
            End If
        ElseIf RadioButton2.Checked Then
            If (Form16_qbuilder.Tag <> "") Then
                GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(4).Value = Form16_qbuilder.Tag
            End If
        Else
            If (Form16_qbuilder.Tag <> "") Then
                GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(3).Value = Form16_qbuilder.Tag
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the dictionary menu item, with the column chosen by an If chain instead of a single
    ''' expression.
    ''' </summary>
    Private Sub QueryBuilderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QueryBuilderToolStripMenuItem.Click
        If RadioButton3.Checked Then
            Form16_qbuilder.Tag = Trim(Convert.ToString(GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(2).Value))
        ElseIf RadioButton2.Checked Then
            Form16_qbuilder.Tag = Trim(CStr(GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(4).Value))
        Else
            Form16_qbuilder.Tag = Trim(CStr(GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(3).Value))
        End If
        Form16_qbuilder.ShowDialog()
        If RadioButton3.Checked Then
            If (Form16_qbuilder.Tag <> "") Then
                GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(2).Value = Form16_qbuilder.Tag
            End If
        ElseIf RadioButton2.Checked Then
            If (Form16_qbuilder.Tag <> "") Then
                GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(4).Value = Form16_qbuilder.Tag
            End If
        Else
            If (Form16_qbuilder.Tag <> "") Then
                GridView1.Rows.Item(GridView1.CurrentCell.RowIndex).Cells(3).Value = Form16_qbuilder.Tag
            End If
        End If
    End Sub

    ''' <summary>
    ''' In variable mode, a click on the link column opens form_dashb for the datasource named in
    ''' that row. The dialog repeats until a test query returns rows or the user leaves. The query
    ''' is then written to a memo file and the connection settings to a per-datasource INI.
    ''' </summary>
    Private Sub GridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridView1.CellContentClick
        If RadioButton3.Checked Then
            If e.ColumnIndex = 3 Then 'create link
                ' The datasource cell holds the name that keys both the memo and the INI file for
                ' this datasource.
                Dim objetoName = Convert.ToString(GridView1.Rows.Item(e.RowIndex).Cells(2).Value)
                Dim gravarSem As Boolean
                Dim querySucess As Object
                Dim datafromquery As DataTable
                ' verifica se no inni a pagina inteira foi definia na outra conexao
                Dim menuatrelado As Boolean = False
                ' The default tab number comes from the selected page index plus one, so the first
                ' page gives "Tabpage1".
                Dim currentTab As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

                Try
                    ' A positive result from form1.acha_tabn replaces the default. Any failure,
                    ' including a non-numeric result for CInt, is ignored and the default stays.
                    Dim TabPagen As Integer = CInt(Trim(form1.acha_tabn(Module1.tabp.Text)))
                    If TabPagen > 0 Then
                        currentTab = "Tabpage" & Trim(TabPagen)
                    End If
                Catch ex As Exception

                End Try

                ' For the name "vendas" in project "p1", this is TXTs\vendas_p1.txt.
                Dim memoLocation As String = form1.pastaprojeto & "\TXTs\" & objetoName & "_" & projeto & ".txt"
                Dim query As Object = String.Empty
                Dim datasourceajustado As Object = String.Empty
                Dim tipoconexao As Object = String.Empty
                Dim nomeconexao As Object = String.Empty
                Dim datasourceajustadoWeb As Object = String.Empty
                Dim conexaoWeb As Object = String.Empty
                form_dashb.textbox1.Text = objetoName ' bind o nome
                ' With no memo file the datasource is treated as new, and both connections start
                ' from the project connection string. When the name cell is blank, the dialog
                ' offers the project name.
                If Not File.Exists(memoLocation) Then
                    menuatrelado = True
                    datasourceajustado = form1.connstring()
                    datasourceajustadoWeb = form1.connstring()
                    form_dashb.ComboBox1.Text = "Conexão do Projeto"
                    form_dashb.Text = "Novo Datasource"
                    If Trim(objetoName) = "" Then form_dashb.textbox1.Text = projeto
                    form_dashb.TextBox5.Focus()
                Else
                    query = ""
                    Dim objreader As New StreamReader(memoLocation)
                    Do While objreader.Peek() <> -1
                        ' Each line is padded with spaces and ends in a line break, so "SELECT a"
                        ' and "FROM t" become " SELECT a \r\n FROM t \r\n".
                        query = query & " " & objreader.ReadLine() & " " & vbCrLf
                    Loop
                    objreader.Close()
                End If
                ' verifica se existe conexao alternativa
                Dim dataSourceF As String = form1.pastaprojeto & "\TXTs\" & objetoName & "_" & projeto & ".ini"
                ' When the file exists, its connections replace the defaults above. The connections
                ' and both names pass through decifrar; the type does not.
                If File.Exists(dataSourceF) Then
                    datasourceajustado = decifrar(INI.INIRead(dataSourceF, projeto, objetoName & "_conexao", String.Empty, False, False))
                    datasourceajustadoWeb = decifrar(INI.INIRead(dataSourceF, projeto, objetoName & "_conexaoweb", String.Empty, False, False))
                End If
                tipoconexao = INI.INIRead(dataSourceF, projeto, objetoName & "_tpconexao", String.Empty, False, False)
                nomeconexao = decifrar(INI.INIRead(dataSourceF, projeto, objetoName & "_nomeconexao", String.Empty, False, False))
                conexaoWeb = decifrar(INI.INIRead(dataSourceF, projeto, objetoName & "_nomeconexaoweb", String.Empty, False, False))
                If Trim(nomeconexao) = "" Then
                    form_dashb.ComboBox1.Text = "Conexão do Projeto"
                Else
                    form_dashb.ComboBox1.Text = nomeconexao
                End If
                If Trim(conexaoWeb) = "" Then
                    form_dashb.ComboBox2.Text = "Conexão do Projeto"
                Else
                    form_dashb.ComboBox2.Text = conexaoWeb
                End If
                ' An existing memo whose connection and type are both blank opens no dialog, and
                ' nothing is saved.
                If menuatrelado = False And Trim(datasourceajustado) = "" And Trim(tipoconexao) = "" Then
                    Exit Sub
                End If
                form_dashb.Text = "Editar Datasource"

                form_dashb.TextBox5.Text = query
                form_dashb.TextBox2.Text = datasourceajustado
                form_dashb.TextBox3.Text = datasourceajustadoWeb
                querySucess = False
                datafromquery = New DataTable()
                ' The dialog is shown again until the test query returns at least one row. Exit Do
                ' leaves early but still reaches the save below.
                Do While (Not querySucess)
                    form_dashb.ShowDialog()
                    ' Clearing the name in the dialog cancels everything before any file is
                    ' written.
                    If form_dashb.textbox1.Text = "" Then
                        Exit Sub
                    End If
                    query = form_dashb.TextBox5.Text
                    ' An empty query ends the loop without a test, and the empty text is still
                    ' saved.
                    If Trim(query) = "" Then
                        Exit Do
                    End If
                    ' The connection type comes from the project when the project connection is
                    ' chosen. Otherwise it is read from the section of the same name in
                    ' form1.sPath.
                    If form_dashb.ComboBox1.Text = "Conexão do Projeto" Then
                        tipoconexao = form1.acha_conexao()
                    Else
                        tipoconexao = INI.INIRead(form1.sPath, form_dashb.ComboBox1.Text, "tipo_stringODBC", "", False, False)
                    End If
                    Dim tipoconx As String = tipoconexao
                    Dim server = form1.acha_tipoc(tipoconx)
                    datasourceajustado = form_dashb.TextBox2.Text
                    datafromquery = form1.ExecutaSQLDataTable(form1.repc(form1.repq(query), "", Nothing, Nothing), datasourceajustado, server, False, "")
                    ' With no table returned, the user is asked whether to stay, and No ends the
                    ' loop. With an empty table, any answer but No shows the dialog again, and No
                    ' ends the loop and saves.
                    If Not datafromquery Is Nothing Then
                        If datafromquery.Rows.Count = 0 Then
                            If MessageBox.Show("A consulta não retornou nenhum registro, pode estar mal escrita. Deseja continuar?", projeto, MessageBoxButtons.YesNo) <> DialogResult.No Then
                                Continue Do
                            Else
                                Exit Do
                            End If

                        Else

                            querySucess = True
                        End If
                    ElseIf MsgBox("Nenhum dado retornou, pode ter ocorrido algum erro na query ou conexao, deseja permanecer nessa tela?", vbYesNo) = vbNo Then
                        Exit Do
                    End If


                Loop

                ' For a new datasource the name may be changed in the dialog. The cell takes the new
                ' name, and the query goes to a .memo file in the current tab's ini folder.
                If menuatrelado Then
                    objetoName = form_dashb.textbox1.Text
                    GridView1.Rows.Item(e.RowIndex).Cells(2).Value = objetoName
                    memoLocation = form1.pastaprojeto & "\" & pasta & "\ini\" & currentTab & "\" & objetoName & ".memo"
                End If
                query = form_dashb.TextBox5.Text
                ' StreamWriter without an append argument replaces any earlier memo at this path.
                Dim objWriter As New System.IO.StreamWriter(memoLocation)
                objWriter.WriteLine(query)
                objWriter.Close()
                datasourceajustado = form_dashb.TextBox2.Text
                datasourceajustadoWeb = form_dashb.TextBox3.Text
                ' "gravarsem" defaults to "False", so when it is absent, Not gravarSem passes True
                ' for both connection-string keys. The other keys always pass False.
                gravarSem = CBool(INI.INIRead(form1.sPath, projeto, "gravarsem", "False", False, False))
                INI.INIWrite(dataSourceF, projeto, objetoName & "_conexao", datasourceajustado, Not gravarSem)
                nomeconexao = form_dashb.ComboBox1.Text
                conexaoWeb = form_dashb.ComboBox2.Text
                INI.INIWrite(dataSourceF, projeto, objetoName & "_nomeconexao", nomeconexao, False)
                INI.INIWrite(dataSourceF, projeto, objetoName & "_nomeconexaoweb", conexaoWeb, False)
                INI.INIWrite(dataSourceF, projeto, objetoName & "_conexaoweb", datasourceajustadoWeb, Not gravarSem)
                INI.INIWrite(dataSourceF, projeto, objetoName & "_tpconexao", tipoconexao, False)
            End If
        End If

    End Sub
End Class
