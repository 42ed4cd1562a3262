' Saves a chart's editor settings to disk and keeps the chart preview in step with the editing
' controls. salva_chart validates the query text first. It then picks a "Tabpage" folder and
' writes everything there under the name in Label4: the chart layout as XML, four memo text files,
' many keys in layout.ini, a backup copy of that ini, and the drill grid as a _qdrill.ini file.
' The shared flag vt tells the angle code whether the chart's diagram is the 2D XYDiagram (0) or
' the 3D one (1); DropDownList7_SelectedIndexChanged sets it. testa_chart_new reads back the
' pipe-joined "visiveis" list that salva_chart writes and reselects those series in ListBox1.
Imports System
Imports DevExpress.XtraCharts
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Drawing

Partial Public Class Form9_chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is written when Module1.valida rejects TextBox1's text. Module1.vgauge then takes
    ''' Label4's text, which serves as both the INI section name and the base name of every file
    ''' written below.
    ''' </summary>
    Sub salva_chart()
        If Module1.valida(TextBox1.Text, 2, 1) = False Then
            Exit Sub
        End If
        Module1.vgauge = Label4.Text

        Dim memo As System.IO.StreamWriter
        Dim memod As System.IO.StreamWriter
        Dim memoe As System.IO.StreamWriter
        Dim memodr As System.IO.StreamWriter
        Dim s As String
        Dim file_qdrill As String
        Dim sw_qdrill As System.IO.StreamWriter
        Dim confignome As String
        Try
            ' The cast is chosen by vt. If vt does not match the diagram's real type, the cast
            ' throws, the empty Catch swallows it, and saving goes on with the label angle
            ' unchanged.
            If vt = 0 Then
                Dim src As XYDiagram = ChartControl1.Diagram
                src.AxisX.Label.Angle = tbc.Value

            Else
                Dim src2 As XYDiagram3D = ChartControl1.Diagram
                src2.AxisX.Label.Angle = tbc.Value
            End If
        Catch ex As Exception

        End Try

        ' The default folder comes from the selected tab's zero-based index plus one, so index 0
        ' gives "Tabpage1".
        confignome = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

        Try
            ' The result of acha_tabn overrides the default only when it is above zero. If it
            ' throws or cannot convert to Integer, the default folder stays.
            Dim vtpt As Integer = Trim(form1.acha_tabn(tabp.Text))
            If vtpt > 0 Then
                confignome = "Tabpage" & Trim(vtpt)
            End If
        Catch ex As Exception

        End Try
        ' None of the writes from here on sit inside a Try. A failed write, for example into a
        ' missing folder, leaves the method and skips every file after it.
        ChartControl1.SaveToFile(form1.pastaprojeto & "\" & pasta & "\ini\" & confignome & "\" & Module1.vgauge & ".xml")

        Dim p As String = form1.pastaprojeto & "\" & pasta & "\ini\" & confignome & "\layout.ini"

        ' The "value" key in the gauge's section holds the name "<gauge>_memo".
        Call INI.INIWrite(p, Module1.vgauge, "value", Module1.vgauge & "_memo", False)
        s = form1.pastaprojeto & "\" & pasta & "\ini\" & confignome & "\" & Module1.vgauge & ".memo"

        ' Each memo file is opened with append False, so every save replaces the file. The four
        ' files are "<gauge>.memo" (the query in TextBox1), "d.memo", "e.memo" and "dr.memo".
        memo = New System.IO.StreamWriter(s, False)
        memo.WriteLine(TextBox1.Text)
        memo.Close()

        s = form1.pastaprojeto & "\" & pasta & "\ini\" & confignome & "\" & Module1.vgauge & "d.memo"

        memod = New System.IO.StreamWriter(s, False)
        memod.WriteLine(textbox1d.Text)
        memod.Close()

        s = form1.pastaprojeto & "\" & pasta & "\ini\" & confignome & "\" & Module1.vgauge & "e.memo"

        memoe = New System.IO.StreamWriter(s, False)
        memoe.WriteLine(textbox1e.Text)
        memoe.Close()

        s = form1.pastaprojeto & "\" & pasta & "\ini\" & confignome & "\" & Module1.vgauge & "dr.memo"

        memodr = New System.IO.StreamWriter(s, False)
        memodr.WriteLine(MemoEdit1.Text)
        memodr.Close()

        Dim i As Integer, v As String
        v = ""
        ' The selected series names are joined with "|". Selecting "A" and then "B" gives "A|B",
        ' the same form that testa_chart_new splits back apart.
        For i = 0 To ListBox1.SelectedItems.Count - 1

            If Trim(v) <> "" Then
                v = v & "|"
            End If
            v = v & ListBox1.SelectedItems.Item(i)
        Next

        ' The value is cleared only when "Todas" is the one thing selected. A mixed selection such
        ' as "Todas|A" is stored as it is.
        If v = "Todas" Then
            v = ""
        End If

        INI.INIWrite(p, Module1.vgauge, "visiveis", v, False)
        INI.INIWrite(p, Module1.vgauge, "limite", TextBox3.Text, False)
        INI.INIWrite(p, Module1.vgauge, "cleg", TextBox6.Text, False) 'herdar cor legenda
        INI.INIWrite(p, Module1.vgauge, "height", TextBox10.Text, False)
        INI.INIWrite(p, Module1.vgauge, "modelo", "novo", False)
        INI.INIWrite(p, Module1.vgauge, "width", TextBox9.Text, False)
        INI.INIWrite(p, Module1.vgauge, "labelnumerocolor", LinkLabel4.ForeColor.Name, False)
        INI.INIWrite(p, Module1.vgauge, "title", TextBox2.Text, False)
        INI.INIWrite(p, Module1.vgauge, "id", TextBox18.Text, False)
        INI.INIWrite(p, Module1.vgauge, "aoclicar", TextBox21.Text, False)
        INI.INIWrite(p, Module1.vgauge, "nocaminho", TextBox22.Text, False)
        INI.INIWrite(p, Module1.vgauge, "tbcfontev", tbcfontev.Text, False)
        INI.INIWrite(p, Module1.vgauge, "tborda", Track2.Value, False)
        INI.INIWrite(p, Module1.vgauge, "title_size", tbcfonteg.Text, False)
        INI.INIWrite(p, Module1.vgauge, "tipo", DropDownList7.Text, False)

        INI.INIWrite(p, Module1.vgauge, "tipo1", ComboBox5.Text, False)
        INI.INIWrite(p, Module1.vgauge, "tipo2", ComboBox6.Text, False)
        INI.INIWrite(p, Module1.vgauge, "tipo3", ComboBox7.Text, False)
        INI.INIWrite(p, Module1.vgauge, "tipo4", ComboBox8.Text, False)
        INI.INIWrite(p, Module1.vgauge, "tipo5", ComboBox1.Text, False)
        INI.INIWrite(p, Module1.vgauge, "tipo6", ComboBox9.Text, False)
        INI.INIWrite(p, Module1.vgauge, "tipo7", ComboBox10.Text, False)

        INI.INIWrite(p, Module1.vgauge, "tabpage", ComboBox4.Text, False)
        INI.INIWrite(p, Module1.vgauge, "drillbi", ComboBox11.Text, False)

        INI.INIWrite(p, Module1.vgauge, "conexao", TextBox17.Text, False)
        INI.INIWrite(p, Module1.vgauge, "campos_drill", TextBox4.Text, False)
        ' drilltipo is "ambos" when both boxes are ticked, "grid" for CheckBox18 alone, "bi" for
        ' CheckBox17 alone, and an empty string for neither.
        If CheckBox18.Checked = True And CheckBox17.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "drilltipo", "ambos", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "drilltipo", IIf(CheckBox18.Checked = True, "grid", IIf(CheckBox17.Checked = True, "bi", "")), False)
        End If
        ' Flags are not stored in one format. These are stored as "s"/"n", while vcheia, rotate
        ' and paineis use "sim"/"nao". Whoever reads a key must use that key's format.
        If CheckBox1.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "legenda", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "legenda", "n", False)
        End If
        If CheckBox10.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "labelvis", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "labelvis", "n", False)
        End If

        If CheckBox11.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "labelvisy", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "labelvisy", "n", False)
        End If


        ' These keys get the Checked Boolean itself rather than a word, so their stored text is
        ' whatever INIWrite makes of a Boolean.
        INI.INIWrite(p, Module1.vgauge, "direction", CheckBox16.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "scaletype", CheckBox19.Checked, False)

        If CheckBox5.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "legendaabaixo", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "legendaabaixo", "n", False)
        End If

        If vcheia.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "vcheia", "sim", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "vcheia", "nao", False)
        End If
        If CheckBox8.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "rotate", "sim", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "rotate", "nao", False)
        End If

        If CheckBox2.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "showvalue", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "showvalue", "n", False)
        End If

        If CheckBox7.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "showmilhares", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "showmilhares", "n", False)
        End If

        If CheckBox9.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "showcifrao", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "showcifrao", "n", False)
        End If

        If CheckBox13.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "borda", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "borda", "n", False)
        End If
        INI.INIWrite(p, Module1.vgauge, "invisivel", CheckBox14.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "nomarker", CheckBox15.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "eixoxdata", CheckBox20.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "chnivel", CheckBox24.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "preproces", CheckBox21.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "mtendencia", CheckBox22.Checked, False)

        INI.INIWrite(p, Module1.vgauge, "respBI", CheckBox29.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "npercent", CheckBox30.Checked, False)

        INI.INIWrite(p, Module1.vgauge, "pquery", CheckBox26.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "pid", CheckBox25.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "plabelx", CheckBox27.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "plabely", CheckBox28.Checked, False)
        INI.INIWrite(p, Module1.vgauge, "topoutros", CheckBox23.Checked, False)

        INI.INIWrite(p, Module1.vgauge, "topn", TextBox5.Text, False)

        If CheckBox6.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "showcifraoy", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "showcifraoy", "n", False)
        End If

        If CheckBox3.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "inverte", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "inverte", "n", False)
        End If

        If CheckBox12.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "paineis", "sim", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "paineis", "nao", False)
        End If

        If CheckBox4.Checked = True Then
            INI.INIWrite(p, Module1.vgauge, "porcentagem", "s", False)
        Else
            INI.INIWrite(p, Module1.vgauge, "porcentagem", "n", False)
        End If

        ' The backup copy is taken after every key has been written, so "layout Backup.ini"
        ' matches this save and overwrites any older backup.
        IO.File.Copy(form1.pastaprojeto & "\" & pasta & "\ini\" & confignome & "\layout.ini", form1.pastaprojeto & "\" & pasta & "\ini\" & confignome & "\layout Backup.ini", True)


        file_qdrill = form1.pastaprojeto & "\" & pasta & "\ini\" & confignome & "\" & Module1.vgauge & "_qdrill.ini"
        ' Encoding.Default writes in the system's ANSI code page, not the UTF-8 that StreamWriter
        ' uses when no encoding is given.
        sw_qdrill = New System.IO.StreamWriter(file_qdrill, False, System.Text.Encoding.Default)

        ' Committing the edit first means a cell that is still being typed in is included in the
        ' rows written below.
        GridView2.EndEdit()

        For Each row As DataGridViewRow In GridView2.Rows

            ' A row is skipped when its first cell is blank or Nothing, which covers the grid's
            ' empty new-row line. Every other row becomes four ";"-separated fields, for example
            ' "a;b;c;d".
            If Trim(row.Cells(0).Value) <> "" Then
                sw_qdrill.WriteLine(row.Cells(0).Value & ";" & row.Cells(1).Value & ";" & row.Cells(2).Value & ";" & row.Cells(3).Value)
            End If
        Next
        sw_qdrill.Close()

        status.Text = "Modelo salvo."
    End Sub


    ''' <summary>
    ''' With exactly one series, that series changes its view. With more than one, the
    ''' SeriesTemplate changes instead, and with none nothing happens. Enum.Parse ignores case but
    ''' throws on a name that is not a ViewType, and nothing here catches it.
    ''' </summary>
    Private Sub DropDownList7_SelectedValueChanged_1(sender As Object, e As EventArgs)

        If ChartControl1.Series.Count = 1 Then

            ChartControl1.Series(0).ChangeView(CType([Enum].Parse(GetType(ViewType), DropDownList7.Text, True), ViewType))

        ElseIf ChartControl1.Series.Count > 1 Then

            ChartControl1.SeriesTemplate.ChangeView(CType([Enum].Parse(GetType(ViewType), DropDownList7.Text, True), ViewType))

        End If


    End Sub

    Sub testa_chart_new()

        Dim i As Integer, j As Integer
        Dim ivr As String
        Dim m_array() As String
        Try
            ' Marker visibility only applies to Line and Spline. If a series' view is not a
            ' LineSeriesView, the cast throws and the inner Catch skips the rest of the loop.
            If DropDownList7.Text = "Line" Or DropDownList7.Text = "Spline" Then
                Try
                    For Each s As Series In ChartControl1.Series
                        If CheckBox15.Checked Then
                            CType(s.View, LineSeriesView).LineMarkerOptions.Visible = False
                        Else
                            CType(s.View, LineSeriesView).LineMarkerOptions.Visible = True
                        End If
                    Next

                Catch ex As Exception
                End Try
            End If

            ' The list is built as "Todas" followed by each series name. Each stored name is then
            ' compared, trimmed, against every item. A stored empty value, which is what a lone
            ' "Todas" selection was saved as, comes back with nothing selected.
            ivr = INI.INIRead(vpath, vgauge, "visiveis", "", False, False)
            m_array = Split(ivr, "|")
            ListBox1.Items.Add("Todas")
            For i = 0 To ChartControl1.Series.Count - 1
                ListBox1.Items.Add(ChartControl1.Series(i).Name)
            Next
            For j = 0 To UBound(m_array)
                For i = 0 To ListBox1.Items.Count - 1
                    If Trim(m_array(j)) = Trim(ListBox1.Items.Item(i)) Then
                        ListBox1.SetSelected(i, True)
                    End If
                Next
            Next

        Catch ex As Exception
            MessageBox.Show(ActiveForm, "Erro(50): " & ex.Message)
        End Try

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub TextBox1_Leave(sender As Object, e As EventArgs)

        query()
    End Sub


    Sub query()

        Try
            ' The query runs only when TextBox1 is not blank and "bi_" is not within its first
            ' three lower-cased characters. Its column count then decides CheckBox3: one or two
            ' columns disable it, three or more enable it, and zero columns leave it as it was.
            If Trim(TextBox1.Text) <> "" And InStr(Mid(Trim(LCase(TextBox1.Text)), 1, 3), "bi_") = 0 Then

                dt = form1.ExecutaSQLDataTable(form1.repc(form1.repq(TextBox1.Text), "", Nothing, Nothing), form1.xstring(""), "", False, "")
                If dt.Columns.Count = 1 Then
                    MessageBox.Show(ActiveForm, "Query tem menos que duas colunas, revise.")
                    CheckBox3.Enabled = False

                ElseIf dt.Columns.Count = 2 Then
                    CheckBox3.Enabled = False
                ElseIf dt.Columns.Count > 2 Then
                    CheckBox3.Enabled = True
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ActiveForm, "Erro(79): " & ex.Message)
        End Try
    End Sub
    Private Sub tbc_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        Try
            ' This is the same vt-based angle logic as in salva_chart, so live edits and saved
            ' angles follow the same rule.
            If vt = 0 Then
                Dim src As XYDiagram = ChartControl1.Diagram
                src.AxisX.Label.Angle = tbc.Value

            Else
                Dim src2 As XYDiagram3D = ChartControl1.Diagram
                src2.AxisX.Label.Angle = tbc.Value
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        Dim newf As Font
        ' The font changes only when a font name is chosen and the size is numeric; "12" becomes
        ' 12.0F. Only the first title is changed, and only if one exists.
        If ComboBox3.Text <> "" And IsNumeric(tbcfonteg.Text) Then
            newf = New Font(ComboBox3.Text, CSng(tbcfonteg.Text))
            If ChartControl1.Titles.Count > 0 Then
                ChartControl1.Titles.Item(0).Font = newf
            End If
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs)
        performch()
    End Sub

    Private Sub trackbarcontrol1_EditValueChanged(sender As Object, e As EventArgs)
        ' There is no IsNumeric check here, so a size text that is not a number makes CSng throw.
        Dim newf As Font = New Font(ComboBox3.Text, CSng(tbcfonteg.Text))
        Dim t As ChartTitle = New ChartTitle()
        t.Font = newf
        If ChartControl1.Titles.Count > 0 Then
            ChartControl1.Titles.Item(0).Font = newf
        End If

    End Sub

    Private Sub DropDownList7_SelectedIndexChanged(sender As Object, e As EventArgs)

        If Not (DropDownList7.Text = "Pie" Or DropDownList7.Text = "Doughnut" Or
           DropDownList7.Text = "Funnel" Or DropDownList7.Text = "FullStackedArea" Or DropDownList7.Text = "FullStackedBar") Then
        End If

        ' vt is found by trying the cast. A 2D XYDiagram gives vt 0 and shows CheckBox8, which
        ' salva_chart saves as "rotate". Any cast failure gives vt 1 and hides it.
        Try
            Dim xyd As XYDiagram = ChartControl1.Diagram

            vt = 0
            CheckBox8.Visible = True
        Catch ex As Exception

            vt = 1
            CheckBox8.Visible = False
        End Try
    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs)
        ' Putting the legend at the bottom also ticks CheckBox1, which is saved as "legenda" =
        ' "s". Unticking this box moves the legend back to the top, outside on the right, but
        ' leaves CheckBox1 as it is.
        If CheckBox5.Checked = True Then
            CheckBox1.Checked = True
            ChartControl1.Legend.AlignmentHorizontal = LegendAlignmentHorizontal.Center
            ChartControl1.Legend.AlignmentVertical = LegendAlignmentVertical.BottomOutside
        Else
            ChartControl1.Legend.AlignmentHorizontal = LegendAlignmentHorizontal.RightOutside
            ChartControl1.Legend.AlignmentVertical = LegendAlignmentVertical.Top
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Me.Close()
    End Sub
End Class
