' Event handlers for a chart settings form, built on DevExpress XtraCharts, whose choices are read
' from and written to INI files located by the shared fields vpath, vgauge and pasta. When data is
' bound, the chart is reshaped from saved settings and form controls: which series are visible, a
' separate pane per series, and a view type per series. Per-point drawing then rewrites labels and
' colours, and hovering shows a value tooltip. The remaining handlers open the query builder or
' chart wizard and push single form settings (fonts, size, border, palette, legend) onto
' ChartControl1.
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Wizard

Partial Public Class Form9_chart
    Inherits System.Windows.Forms.Form

    Private Sub ChartControl1_BoundDataChanged(sender As Object, e As EventArgs) Handles ChartControl1.BoundDataChanged
        Try
            Dim cc As ChartControl = ChartControl1
            Try

                ' The "visiveis" key holds series names separated by "|"; a blank value leaves
                ' every series' visibility untouched.
                Dim t As String = INI.INIRead(vpath, vgauge, "visiveis", "", False, False)
                If Trim(t) <> "" Then
                    Dim y() As String = Split(t, "|")
                    ' A series ends up visible only if its name appears in the list. For list
                    ' "A|B" and series "B", j=0 hides it, then j=1 matches, shows it and jumps to
                    ' fi. A series with no match stays hidden.
                    For i As Integer = 0 To cc.Series.Count - 1
                        For j As Integer = 0 To UBound(y)
                            If Trim(y(j)) = Trim(cc.Series(i).Name) Then
                                cc.Series(i).Visible = True
                                GoTo fi
                            Else
                                cc.Series(i).Visible = False
                            End If
                        Next
fi:
                    Next
                End If
            Catch ex As Exception

            End Try
            If cc.Series.Count > 0 Then
                Dim sep As Boolean = CheckBox12.Checked
                Try
                    Dim diagram As XYDiagram = cc.Diagram
                    diagram.Panes.Clear()
                Catch ex As Exception

                End Try
                ' Series 0 stays in the default pane, and each later series gets its own pane.
                ' With 3 series, "Painel 1" and "Painel 2" are added, holding series 1 and 2.
                If sep And cc.Diagram.ToString = "(XYDiagram)" Then
                    Dim diagram As XYDiagram = cc.Diagram
                    diagram.Panes.Clear()
                    For ii As Integer = 1 To cc.Series.Count - 1
                        Dim canvasPane As New XYDiagramPane("Painel " & Trim(CStr(ii)))
                        If diagram.Panes.Count < ii Then
                            diagram.Panes.Add(canvasPane)
                        End If

                        Dim d As XYDiagramSeriesViewBase = cc.Series(ii).View
                        d.Pane = canvasPane
                    Next
                End If
                ' Up to eight controls give the view type for series 0 through 7. A blank entry,
                ' or any series past the eighth, falls back to the first series' type. Example:
                ' "Bar", "", "Line" gives Bar, Bar, Line. Enum.Parse ignores case, and an unknown
                ' name throws; the outer Catch reports that as a message box.
                If DropDownList7.Text <> "" Then
                    If cc.Series.Count <> 1 Then
                        Dim x As String = ""
                        For i As Integer = 1 To cc.Series.Count
                            Dim y As String = ""
                            Select Case i - 1
                                Case 0
                                    y = DropDownList7.Text
                                Case 1
                                    y = ComboBox5.Text
                                Case 2
                                    y = ComboBox6.Text
                                Case 3
                                    y = ComboBox7.Text
                                Case 4
                                    y = ComboBox8.Text
                                Case 5
                                    y = ComboBox1.Text
                                Case 6
                                    y = ComboBox9.Text
                                Case 7
                                    y = ComboBox10.Text
                            End Select
                            If i = 1 Then x = y
                            If Trim(y) = "" Then y = x
                            cc.Series(i - 1).ChangeView([Enum].Parse(GetType(ViewType), y, True))
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
        ' This sits outside the Try, so the legend shows point arguments even when the reshaping
        ' above failed.
        If CheckBox1.Checked Then
            ChartControl1.SeriesTemplate.LegendPointOptions.PointView = PointView.Argument
            For i As Integer = 0 To ChartControl1.Series.Count - 1
                ChartControl1.Series(i).LegendPointOptions.PointView = PointView.Argument
            Next
        End If
    End Sub

    ''' <summary>
    ''' Any failure here, such as a non-numeric label, is swallowed, and the label is left as far as
    ''' it had been rewritten.
    ''' </summary>
    Private Sub ChartControl1_CustomDrawSeriesPoint(sender As Object, e1 As CustomDrawSeriesPointEventArgs) Handles ChartControl1.CustomDrawSeriesPoint
        Try
            ' CheckBox4 adds the point's share of soma. With value 25 and soma 200, the suffix is
            ' " (12.50%)". If CheckBox2 is off, that suffix replaces the value; if it is on, the
            ' suffix follows the value.
            If CheckBox4.Checked = True Then
                If CheckBox2.Checked = False Then
                    e1.LabelText = " (" & FormatNumber(CDbl(e1.LabelText) / soma * 100, 2) & "%)"
                Else
                    Dim pct As String = " (" & FormatNumber(CDbl(e1.LabelText) / soma * 100, 2) & "%)"
                    If CheckBox7.Checked = True Then
                        e1.LabelText = FormatNumber(e1.LabelText, 2)
                    End If
                    If CheckBox9.Checked = True Then
                        e1.LabelText = "R$ " & e1.LabelText
                    End If

                    e1.LabelText = e1.LabelText & pct
                End If
            Else
                ' With neither the percentage nor CheckBox2 set, labels are blanked.
                If CheckBox2.Checked = False Then
                    e1.LabelText = ""
                Else
                    If CheckBox7.Checked = True Then
                        e1.LabelText = FormatNumber(e1.LabelText, 2)
                    End If
                    If CheckBox9.Checked = True Then
                        e1.LabelText = "R$ " & e1.LabelText
                    End If
                End If
            End If

            ' Colours are looked up in section "<vgauge>_<key>". The key is the point argument for
            ' a single series, or the series name when there are several, so a colour applies per
            ' point or per series.
            Dim x As String = e1.SeriesPoint.Argument
            If ChartControl1.Series.Count > 1 Then x = e1.Series.ToString
            Dim cor As String = INI.INIRead(vpath, vgauge & "_" & x, "color", "", False, False)
            If Trim(cor) <> "" Then
                Try
                    ' The value is first tried as a colour name, then as a hex code; if the hex
                    ' parse throws, the name-based colour remains.
                    e1.SeriesDrawOptions.Color = System.Drawing.Color.FromName(cor)
                    e1.LegendDrawOptions.Color = System.Drawing.Color.FromName(cor)
                    Try
                        e1.SeriesDrawOptions.Color = ColorTranslator.FromHtml("#" & cor)
                        e1.LegendDrawOptions.Color = ColorTranslator.FromHtml("#" & cor)
                    Catch ex As Exception

                    End Try
                Catch ex As Exception
                    e1.SeriesDrawOptions.Color = ColorTranslator.FromHtml("#" & cor)
                    e1.SeriesDrawOptions.Color = ColorTranslator.FromHtml("#" & cor)
                End Try
            End If

        Catch ex As Exception


        End Try

    End Sub

    Private Sub DicionárioToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' The current query goes out through Tag and the connection string through nconexao. After
        ' the modal dialog, the query is replaced only when Tag comes back non-empty.
        Form16_qbuilder.Tag = TextBox1.Text
        Form16_qbuilder.nconexao = Trim(TextBox17.Text)
        Form16_qbuilder.ShowDialog()
        If Form16_qbuilder.Tag <> "" Then TextBox1.Text = Form16_qbuilder.Tag
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Form16_qbuilder.Tag = TextBox1.Text
        Form16_qbuilder.nconexao = Trim(TextBox17.Text)
        Form16_qbuilder.ShowDialog()
        If Form16_qbuilder.Tag <> "" Then TextBox1.Text = Form16_qbuilder.Tag
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Try
            Dim wiz As New ChartWizard(ChartControl1)
            Dim wizDataPage As WizardDataPage = wiz.DataPage
            ' The Points and SeriesBinding tabs are hidden, so the wizard edits appearance and not
            ' data binding.
            wizDataPage.HiddenPageTabs.Add(DataPageTab.Points)
            wizDataPage.HiddenPageTabs.Add(DataPageTab.SeriesBinding)
            wiz.ShowDialog()

            Dim t As String
            ' The folder defaults to the selected tab's 1-based index, e.g. index 0 gives
            ' "Tabpage1". A positive result from acha_tabn for this form's tab overrides it, and a
            ' failed lookup keeps the default.
            Dim tbn As String = "Tabpage" & Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))
            Try
                Dim xt As Integer = Trim(form1.acha_tabn(tabp.Text))
                If xt > 0 Then tbn = "Tabpage" & Trim(CStr(xt))
            Catch ex As Exception

            End Try
            t = form1.pastaprojeto & "\" & pasta & "\ini\" & tbn & "\layout.ini"
            ' The view's type name is stored without its namespace, e.g. "BarSeriesView", under
            ' key "tipo" of section vgauge.
            INI.INIWrite(t, vgauge, "tipo", Replace(ChartControl1.SeriesTemplate.View.GetType.ToString, "DevExpress.XtraCharts.", ""), False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub QueryBuilderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QueryBuilderToolStripMenuItem.Click
        Form16_qbuilder.Tag = TextBox1.Text
        Form16_qbuilder.nconexao = Trim(TextBox17.Text)
        Form16_qbuilder.ShowDialog()
        If Form16_qbuilder.Tag <> "" Then TextBox1.Text = Form16_qbuilder.Tag
    End Sub

    Private Sub Label55_Click(sender As Object, e As EventArgs)
        ' The connection string is reloaded from config_<pasta>.ini, section pasta, key
        ' StringODBC, so the user can edit it.
        Dim t As String = form1.pastaprojeto & "\Configs\config_" & pasta & ".ini"
        TextBox17.Text = INI.INIRead(t, pasta, "StringODBC", "", False, False)
        MessageBox.Show(Form.ActiveForm, "Altere a conexao conforme sua necessidade", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ChartControl1_ObjectHotTracked(sender As Object, e As HotTrackEventArgs)
        ' A tooltip is shown only while the pointer is over a series point; anywhere else it is
        ' hidden.
        If Not e.HitInfo.SeriesPoint Is Nothing Then
            Dim args As New ToolTipControllerShowEventArgs()
            Dim stp As New SuperToolTip
            Dim hoverSeries As Series = e.HitInfo.Series
            Dim total As Long = 0
            For Each sp As SeriesPoint In hoverSeries.Points
                total = total + sp.Values(0)
            Next
            Dim ti As New ToolTipItem()
            Dim x As Object = e.HitInfo.SeriesPoint.Values(0)
            ' Values are formatted with FormatNumber (grouping, 2 decimals) when showmilhares is
            ' "s", otherwise with "f2". "R$ " is prefixed only when showcifrao and showmilhares
            ' are both "s".
            ti.Text = IIf(Trim(INI.INIRead(vpath, vgauge, "showcifrao", "", False, False)) = "s" And Trim(INI.INIRead(vpath, vgauge, "showmilhares", "", False, False)) = "s", "R$ ", "") & IIf(Trim(INI.INIRead(vpath, vgauge, "showmilhares", "", False, False)) = "s", FormatNumber(x, 2), String.Format("{0:f2}", x))
            ' With several series the tooltip names the series; with one series it names the
            ' point's argument.
            If ChartControl1.Series.Count > 1 Then
                ti.Text = e.HitInfo.Series.ToString & " , " & ti.Text
            Else
                ti.Text = e.HitInfo.SeriesPoint.Argument.ToString & " , " & ti.Text
            End If
            stp.Items.Add(ti)
            args.SuperTip = stp
            args.ToolTipType = ToolTipType.SuperTip
            ToolTipController1.ShowHint(args, MousePosition)
        Else
            ToolTipController1.HideHint()
        End If
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs)
        If CheckBox6.Checked = True Then
            ' The cast assumes a 2D XY diagram; other diagram types throw here.
            CType(ChartControl1.Diagram, XYDiagram).AxisY.NumericOptions.Format = NumericFormat.Currency
        Else
            CType(ChartControl1.Diagram, XYDiagram).AxisY.NumericOptions.Format = NumericFormat.General
        End If
    End Sub

    Private Sub TextBox10_TextChanged(sender As Object, e As EventArgs)
        ' Non-numeric input only updates the status text and leaves the chart size unchanged.
        If Not IsNumeric(TextBox10.Text) Then
            status.Text = "Digite um nro valido."
            Exit Sub
        End If
        ChartControl1.Height = Val(TextBox10.Text)
    End Sub

    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs)
        If Not IsNumeric(TextBox9.Text) Then
            status.Text = "Digite um nro valido."
            Exit Sub
        End If
        ChartControl1.Width = Val(TextBox9.Text)
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The memo is filled only when the third tab is opened and it is still blank, so text
        ' already typed there is kept.
        If textbox1d.Text <> "" And TabControl1.SelectedIndex = 2 And Trim(MemoEdit1.Text) = "" Then
            MemoEdit1.Text = textbox1d.Text
        End If
    End Sub

    ''' <summary>
    ''' Returns the whole first line whose first ";" field equals txt after trimming. For example,
    ''' txt "Vendas" matches "Vendas;a;b" and returns that line. A missing file or no match returns
    ''' "". An empty tabpn means the currently selected tab's folder is used.
    ''' </summary>
    Function acha_formato(ByVal txt As String, tabpn As String) As String
        acha_formato = ""
        Dim pasta1 As String = ""
        pasta1 = form1.pastaprojeto & "\" & pasta & "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1)), tabpn) & "\" & vgauge & "_qdrill.ini"
        If IO.File.Exists(pasta1) Then
            Dim reader As New System.IO.StreamReader(pasta1, System.Text.Encoding.Default)
            Dim ss As String
            While reader.Peek <> -1
                ss = reader.ReadLine
                Dim y() As String = Split(ss, ";")
                ' Split of an empty line still yields one empty element, so y(0) exists for blank
                ' lines.
                If Trim(y(0)) = Trim(txt) Then
                    acha_formato = ss
                    reader.Close()
                    Exit Function
                End If
            End While
            reader.Close()
        End If
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        rodardrill()
    End Sub

    Private Sub CheckBox13_CheckedChanged(sender As Object, e As EventArgs)
        If CheckBox13.Checked = True Then
            ' Checking CheckBox13 disables the thickness control; Track2's handler then hides the
            ' border instead of applying a thickness.
            Track2.Enabled = False
        Else
            Track2.Enabled = True
        End If
    End Sub

    Private Sub Track2_EditValueChanged(sender As Object, e As EventArgs)
        If CheckBox13.Checked = True Then
            ChartControl1.BorderOptions.Visible = False
        Else
            ChartControl1.BorderOptions.Visible = True
            ChartControl1.BorderOptions.Thickness = Track2.Value
        End If
    End Sub

    Private Sub DropDownList12_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles DropDownList12.SelectedIndexChanged
        ' tradpe maps the displayed list text to the palette or appearance name the chart expects.
        ChartControl1.PaletteName = tradpe(DropDownList12.Text)
    End Sub

    Private Sub DropDownList14_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles DropDownList14.SelectedIndexChanged
        ChartControl1.AppearanceName = tradpe(DropDownList14.Text)
    End Sub

    Private Sub CheckBox1_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            ChartControl1.Legend.Visible = True
            CheckBox5.Enabled = True
            CheckBox16.Enabled = True
        Else
            ' Turning the legend off also clears and disables CheckBox5 and CheckBox16, so they
            ' cannot stay set while the legend is hidden.
            CheckBox5.Enabled = False
            CheckBox16.Enabled = False
            CheckBox5.Checked = False
            CheckBox16.Checked = False
            ChartControl1.Legend.Visible = False
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try
            ' vt selects the 2D (0) or 3D diagram branch; a mismatched diagram type throws and the
            ' change is silently ignored.
            If vt = 0 Then
                With CType(ChartControl1.Diagram, XYDiagram)
                    ' Only the family changes on the axis and legend; their current sizes are
                    ' kept.
                    .AxisX.Label.Font = New Font(ComboBox2.Text, .AxisX.Label.Font.Size)
                End With
                ChartControl1.Legend.Font = New Font(ComboBox2.Text, ChartControl1.Legend.Font.Size)
                ' Series labels take the new axis font family and the size typed in tbcfontev;
                ' non-numeric text there aborts the rest of the update.
                ChartControl1.SeriesTemplate.Label.Font = New Font(CType(ChartControl1.Diagram, XYDiagram).AxisX.Label.Font.FontFamily, CSng(tbcfontev.Text))

                For Each serie As Series In ChartControl1.Series
                    serie.Label.Font = New Font(CType(ChartControl1.Diagram, XYDiagram).AxisX.Label.Font.FontFamily, CSng(tbcfontev.Text))
                Next
            Else
                With CType(ChartControl1.Diagram, XYDiagram3D)
                    .AxisX.Label.Font = New Font(ComboBox2.Text, .AxisX.Label.Font.Size)
                End With
                ChartControl1.Legend.Font = New Font(ComboBox2.Text, ChartControl1.Legend.Font.Size)
                ChartControl1.SeriesTemplate.Label.Font = New Font(CType(ChartControl1.Diagram, XYDiagram3D).AxisX.Label.Font.FontFamily, CSng(tbcfontev.Text))
                For Each serie As Series In ChartControl1.Series
                    serie.Label.Font = New Font(CType(ChartControl1.Diagram, XYDiagram3D).AxisX.Label.Font.FontFamily, CSng(tbcfontev.Text))
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
