' Applies settings-file display rules to a form's grids and toggles background stretching on the
' selected tab page. Before a grid row is painted, the row handler reads the grid's section of the
' settings file at vpath for header colour and alignment. The section is keyed by the grid's name,
' which is also stored in the shared vgauge field. It then walks a per-tab rule file whose
' matching lines restyle the row's font and colours, and finally tints a row labelled Total or
' Média. The menu handler flips its own check mark, applies the matching layout and saves the
' choice through INIWrite in spath.
Imports System.Data.Odbc
Imports Devart.Data.Universal
Imports System.IO
Imports DevExpress.Utils
Imports Devart.Data

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Despite its name, the handler takes row pre-paint arguments, so it restyles the whole row at
    ''' e.RowIndex. Each call re-reads the INI settings and the rule file, so edits to either show
    ''' on the next repaint.
    ''' </summary>
    Private Sub dataGridView1_CellFormatting(sender As Object, e As DataGridViewRowPrePaintEventArgs)

        Dim fontePers As System.Drawing.Font
        Dim descfonte As String

        Dim tipofon As System.Drawing.FontStyle
        Dim grade As DataGridView
        grade = CType(sender, DataGridView)
        ' vgauge is a shared field, so afterwards other code sees the name of the grid painted
        ' last; every INIRead below uses it as the section name.
        vgauge = grade.Name

        ' The work is skipped only while dragging is set and emcarga is not; in every other
        ' combination the row is styled.
        If Not (dragging And Not emcarga) Then

            ' Setting desabilitar to True in the grid's section turns off all styling below, the
            ' header included.
            If Trim(INIRead(vpath, vgauge, "desabilitar", "", False, False)) <> "True" Then

                Dim corheader As String
                corheader = INIRead(vpath, vgauge, "corheader", "", False, False)

                grade.EnableHeadersVisualStyles = True
                ' corheader is a colour name such as Red passed to Color.FromName; a blank value
                ' leaves the current header text colour in place.
                If Trim(corheader) <> "" Then
                    grade.ColumnHeadersDefaultCellStyle.ForeColor = System.Drawing.Color.FromName(corheader)
                End If

                ' Any value other than the three words Esquerda, Direita or Centro, including
                ' blank, centres the header text.
                Select Case Trim(INIRead(vpath, vgauge, "fonteal", "", False, False))
                Case "Esquerda"
                    grade.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case "Direita"
                    grade.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case "Centro"
                    grade.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case Else
                    grade.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End Select

                Try
                    Dim ind As String
                    ' Rule files are kept per tab: selected index 0 maps to folder Tabpage1, and
                    ' the file is named after the grid, so grid Grid1 on the first tab reads
                    ' ini\Tabpage1\Grid1_sinal.ini under the project folder.
                    ind = "Tabpage" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1))
                    Dim sfile As String
                    sfile = pastaprojeto & "\" & pasta & "\" & "ini" & "\" & ind & "\" & vgauge & "_sinal" & ".ini"

                    If File.Exists(sfile) Then
                        Dim tamfonte As Integer
                        tamfonte = 0
                        mens = ""

                        Dim SR2 As StreamReader
                        SR2 = New StreamReader(sfile)

                        ' Each line is a rule of semicolon-separated fields: column name; lower
                        ' bound or first text; upper bound or second text; font description; text
                        ' colour; back colour. Every matching line is applied in file order, so a
                        ' later match overrides an earlier one's row colours.
                        Do While SR2.Peek() <> -1
                            mens = SR2.ReadLine()

                            Dim str As String() = Split(mens, ";")
                            ' Lines with a blank first field are ignored. Indexing a missing field
                            ' or an unknown column raises an error that the outer Catch swallows,
                            ' so the remaining lines are not processed.
                            If Trim(str(0)) <> "" Then

                                Dim achou As Boolean
                                achou = False

                                ' A numeric second field makes this an inclusive range test:
                                ' Qtd;5;20 matches Qtd values 5 through 20, with DBNull counted as
                                ' 0. Otherwise the trimmed cell text must equal field two or field
                                ' three, with DBNull read as an empty string.
                                If IsNumeric(str(1)) Then
                                    If CDbl(IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(str(0)).Value), 0, grade.Rows(e.RowIndex).Cells(str(0)).Value)) >= CDbl(str(1)) And CDbl(IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(str(0)).Value), 0, grade.Rows(e.RowIndex).Cells(str(0)).Value)) <= CDbl(str(2)) Then
                                        achou = True
                                    End If
                                Else
                                    If Trim(IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(str(0)).Value), "", grade.Rows(e.RowIndex).Cells(str(0)).Value)) = Trim(str(1)) _
                                            Or Trim(IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(str(0)).Value), "", grade.Rows(e.RowIndex).Cells(str(0)).Value)) = Trim(str(2)) Then
                                        achou = True
                                    End If
                                End If

                                If achou Then
                                    Dim str3 As String
                                    str3 = str(3)
                                    If Trim(str3) <> "" Then
                                        Dim inifon, fimfon As Integer
                                        ' Field four follows the Font.ToString layout, e.g. [Font:
                                        ' Name=Arial, Size=8.25, Units=3, ...]. The name is taken
                                        ' from just after Name= up to the next comma, giving
                                        ' Arial.
                                        inifon = InStr(str3, "Name=") + 5
                                        fimfon = InStr(inifon + 1, str3, ",")
                                        If fimfon > 0 Then
                                            descfonte = Mid(str3, inifon, fimfon - inifon)
                                        End If
                                        inifon = InStr(str3, "Size=") + 5
                                        fimfon = InStr(inifon + 1, str3, ",")
                                        If fimfon > 0 Then
                                            ' Val gives 8.25 here, and the Integer variable stores
                                            ' it rounded to a whole number, 8.
                                            tamfonte = Val(Mid(str3, inifon, fimfon - inifon))
                                        End If
                                        ' tamfonte is set to 0 only once, before the loop, so a
                                        ' size or name parsed from an earlier matching line
                                        ' carries over when this line's description lacks one.
                                        If tamfonte > 0 Then


                                            str3 = str(4)
                                            If 0 And Trim(str3) <> "" Then
                                                Select Case Trim(str3)
                                                    Case CStr(1) ' (1, negrito; 2, italico; 3, negrito e italico; 4, sublinhado; 5, negrito e sublinhado; 6, sublinhado e italico; 9; tachado; 10 tachado e negrito; 11 tachado e italico)
                                                        tipofon = System.Drawing.FontStyle.Bold
                                                    Case "2"
                                                        tipofon = System.Drawing.FontStyle.Italic
                                                    Case "3"
                                                        tipofon = System.Drawing.FontStyle.Bold Or FontStyle.Italic
                                                    Case "4"
                                                        tipofon = System.Drawing.FontStyle.Underline
                                                    Case "5"
                                                        tipofon = System.Drawing.FontStyle.Bold Or FontStyle.Underline
                                                    Case "6"
                                                        tipofon = System.Drawing.FontStyle.Italic Or FontStyle.Underline
                                                    Case "9"
                                                        tipofon = System.Drawing.FontStyle.Strikeout
                                                    Case "10"
                                                        tipofon = System.Drawing.FontStyle.Bold Or FontStyle.Strikeout
                                                    Case "11"
                                                        tipofon = System.Drawing.FontStyle.Italic Or FontStyle.Strikeout
                                                    Case Else
                                                        tipofon = System.Drawing.FontStyle.Regular
                                                End Select
                                            End If

                                            ' The font goes to the matched column's cell only,
                                            ' while the colours below apply to the whole row.
                                            fontePers = New System.Drawing.Font(descfonte, CSng(tamfonte), tipofon)
                                            grade.Rows(e.RowIndex).Cells(str(0)).Style.Font = fontePers

                                        End If

                                    End If


                                    ' Field five is tried first as a hex code with # prefixed, so
                                    ' FF0000 gives red. If FromHtml throws, the text is taken as a
                                    ' colour name such as Blue, and if that throws too the text
                                    ' colour stays as it was.
                                    Try
                                        grade.Rows(e.RowIndex).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml("#" & str(4))
                                    Catch errx As Exception
                                        Try
                                            grade.Rows(e.RowIndex).DefaultCellStyle.ForeColor = System.Drawing.Color.FromName(str(4))
                                        Catch erx As Exception
                                        End Try

                                    End Try

                                    ' A blank or 0 sixth field resets the row back colour to
                                    ' Color.Empty, so the grid's default background shows again
                                    ' for a row that matched without a background.
                                    If Trim(str(5)) <> "" And Trim(str(5)) <> "0" Then
                                        Try
                                            grade.Rows(e.RowIndex).DefaultCellStyle.BackColor = ColorTranslator.FromHtml("#" & str(5))
                                        Catch errx As Exception
                                            Try
                                                grade.Rows(e.RowIndex).DefaultCellStyle.BackColor = System.Drawing.Color.FromName(str(5))
                                            Catch erx As Exception
                                            End Try
                                        End Try
                                    Else
                                        grade.Rows(e.RowIndex).DefaultCellStyle.BackColor = Nothing
                                    End If

                                End If

                            End If

                        Loop

                        ' The reader is closed only after the loop reads every line.
                        SR2.Close()

                    End If

                Catch err As Exception
                End Try

                ' For the last row, the first two cells (three when the grid has them) are checked
                ' for the labels Total or Média. Cells(1) is read outside the Try, so the grid
                ' needs at least two columns.
                If e.RowIndex = (grade.RowCount - 1) And (Trim(INIRead(vpath, grade.Name, "desabilitar", "", False, False)) <> "True") Then
                    Dim str1, str2, str3 As String
                    str1 = IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(0).Value), "", grade.Rows(e.RowIndex).Cells(0).Value)
                    str2 = IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(1).Value), "", grade.Rows(e.RowIndex).Cells(1).Value)
                    str3 = ""
                    If grade.ColumnCount > 2 Then
                        str3 = IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(2).Value), "", grade.Rows(e.RowIndex).Cells(2).Value)
                    End If
                    If str1 = "Total" Or str2 = "Total" Or str3 = "Total" Or str1 = "Média" Or str2 = "Média" Or str3 = "Média" Then
                        Dim corfundo As String
                        corfundo = INIRead(vpath, vgauge, "cortotal", "", False, False)
                        ' A blank cortotal leaves the summary rows uncoloured in this branch.
                        If Trim(corfundo) <> "" Then
                            ' mostrarinicio says where summary rows sit: anything but True means
                            ' they are the last rows, True means rows 0 and 1. When Total and
                            ' Média both appear among this row's cells, a second row is tinted as
                            ' well, so at least two rows are expected.
                            If Trim(INIRead(vpath, vgauge, "mostrarinicio", "", False, False)) <> "True" Then
                                grade.Rows(grade.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.FromName(corfundo)
                                If (str1 = "Total" Or str2 = "Total" Or str3 = "Total") And (str1 = "Média" Or str2 = "Média" Or str3 = "Média") Then
                                    grade.Rows(grade.Rows.Count - 2).DefaultCellStyle.BackColor = System.Drawing.Color.FromName(corfundo)
                                End If
                            Else
                                grade.Rows(0).DefaultCellStyle.BackColor = System.Drawing.Color.FromName(corfundo)
                                If (str1 = "Total" Or str2 = "Total" Or str3 = "Total") And (str1 = "Média" Or str2 = "Média" Or str3 = "Média") Then
                                    grade.Rows(1).DefaultCellStyle.BackColor = System.Drawing.Color.FromName(corfundo)
                                End If
                            End If
                        End If
                    End If


                ElseIf (e.RowIndex = 0) And (Trim(INIRead(vpath, grade.Name, "desabilitar", "", False, False)) <> "True") Then
                    ' Reached for row 0 when it is not also the last row. The same label test
                    ' runs, but cortotal is used without the blank check made in the last-row
                    ' branch.
                    Dim str1, str2, str3 As String
                    str1 = IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(0).Value), "", grade.Rows(e.RowIndex).Cells(0).Value)
                    str2 = IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(1).Value), "", grade.Rows(e.RowIndex).Cells(1).Value)
                    str3 = ""
                    If grade.ColumnCount > 2 Then
                        str3 = IIf(IsDBNull(grade.Rows(e.RowIndex).Cells(2).Value), "", grade.Rows(e.RowIndex).Cells(2).Value)
                    End If
                    If str1 = "Total" Or str2 = "Total" Or str3 = "Total" Or str1 = "Média" Or str2 = "Média" Or str3 = "Média" Then
                        Dim corfundo As String
                        corfundo = INIRead(vpath, vgauge, "cortotal", "", False, False)
                        If Trim(INIRead(vpath, vgauge, "mostrarinicio", "", False, False)) <> "True" Then
                            grade.Rows(grade.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.FromName(corfundo)
                            If (str1 = "Total" Or str2 = "Total" Or str3 = "Total") And (str1 = "Média" Or str2 = "Média" Or str3 = "Média") Then
                                grade.Rows(grade.Rows.Count - 2).DefaultCellStyle.BackColor = System.Drawing.Color.FromName(corfundo)
                            End If
                        Else
                            grade.Rows(0).DefaultCellStyle.BackColor = System.Drawing.Color.FromName(corfundo)
                            If (str1 = "Total" Or str2 = "Total" Or str3 = "Total") And (str1 = "Média" Or str2 = "Média" Or str3 = "Média") Then
                                grade.Rows(1).DefaultCellStyle.BackColor = System.Drawing.Color.FromName(corfundo)
                            End If
                        End If


                    End If
                End If

            End If

        End If

    End Sub


    Private Sub EsticarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsticarToolStripMenuItem.Click
        Try
            ' The check mark is flipped first, so both the layout applied and the value saved
            ' reflect the new state; only the selected tab page changes.
            EsticarToolStripMenuItem.Checked = Not (EsticarToolStripMenuItem.Checked)
            If EsticarToolStripMenuItem.Checked Then
                TabControl1.TabPages(TabControl1.SelectedTabPageIndex).BackgroundImageLayout = ImageLayout.Stretch
            Else
                TabControl1.TabPages(TabControl1.SelectedTabPageIndex).BackgroundImageLayout = ImageLayout.None
            End If
            ' Saved under key tabpagesN_stret in the projeto section; N is 1-based, so the selected
            ' index 0 writes "tabpages1_stret".
            INIWrite(spath, projeto, "tabpages" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "_stret", EsticarToolStripMenuItem.Checked, False)
        Catch err As Exception
        End Try
    End Sub

End Class
