' Edits the layout of the chart named by vgauge and rebuilds its data from a query. Load restores
' a saved per-tab chart file or a template, fills the view, palette, appearance, font and color
' pickers from the chart, and then calls testa_chart("1") to bind data without saving. The Test
' menu calls testa_chart(""), which first runs salva_chart, so the files on disk and the preview
' stay in step. Every file path and INI section depends on the same tab folder name, which is
' worked out the same way in three methods, and vt steers every axis-label edit.
Imports System.IO
Imports DevExpress.XtraCharts

Public Class Form10

    ''' <summary>
    ''' 0 means the diagram is handled as XYDiagram and 1 means it is handled as XYDiagram3D. Load
    ''' sets it, a view change and the preview set it again, and all later casts rely on it.
    ''' </summary>
    Private vt As Integer = 0

    Private Sub Form10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Label4.Text = vgauge
            ' The selected tab page index starts at zero, so 1 is added: index 2 gives "Tabpage3".
            Dim atabnome As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
            Dim tpasta As String
            Dim item As Object
            Dim tvalue As String
            Dim fontFamily As FontFamily
            Dim atela As Integer
            Try
                ' When the value taken from tabp.Text converts to a positive integer, it replaces
                ' the index-based folder, so 5 gives "Tabpage5". A failed conversion is swallowed
                ' and the default name stays.
                atela = Trim(acha_tabn(tabp.Text))
                If atela > 0 Then atabnome = "Tabpage" & Trim(atela)
            Catch ex As Exception
            End Try
            tpasta = pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\layout.ini"
            ' The per-tab XML is used only when the section's modelo key is "novo" and the file
            ' exists. Otherwise the template of the same name is loaded if present. If neither
            ' file exists, the chart keeps its designer layout.
            If Trim(INIRead(tpasta, vgauge, "modelo", "", False, False)) = "novo" And IO.File.Exists(pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\" & vgauge & ".xml") Then
                If File.Exists(pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\" & vgauge & ".xml") Then
                    ChartControl1.LoadFromFile(pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\" & vgauge & ".xml")
                End If
            Else
                If File.Exists(pastaprojeto & "\" & pasta & "\Templates\" & vgauge & ".xml") Then
                    ChartControl1.LoadFromFile(pastaprojeto & "\" & pasta & "\Templates\" & vgauge & ".xml")
                End If
            End If
            Label4.Text = vgauge
            DropDownList7.Items.Clear()
            ' The list holds the ViewType enum names, so the selected text can be parsed back with
            ' Enum.Parse in the view-change handler and in testa_chart.
            For Each item In [Enum].GetNames(GetType(ViewType))
                DropDownList7.Items.Add(item)
            Next
            tvalue = INIRead(tpasta, vgauge, "tipo", "", False, False)
            If tvalue <> "" Then
                DropDownList7.Text = tvalue
            End If
            DropDownList12.Items.Clear()
            For Each item In ChartControl1.GetPaletteNames()
                DropDownList12.Items.Add(item)
            Next
            DropDownList12.Text = ChartControl1.PaletteName


            DropDownList14.Items.Clear()
            For Each item In ChartControl1.GetAppearanceNames()
                DropDownList14.Items.Add(item)
            Next
            DropDownList14.Text = ChartControl1.AppearanceName

            ' The legend is shown for any stored value except "n", including a missing key. Value
            ' labels are the reverse: only "s" turns them on.
            If INIRead(tpasta, vgauge, "legenda", "", False, False) = "n" Then
                CheckBox1.Checked = False
            Else
                CheckBox1.Checked = True
            End If
            If INIRead(tpasta, vgauge, "showvalue", "", False, False) = "s" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If


            For Each fontFamily In FontFamily.Families ' Pick all of the font names installed with this OS.
                ComboBox2.Items.Add(fontFamily.Name)
            Next
            For Each item In [Enum].GetNames(GetType(KnownColor))
                ComboBox1.Items.Add(item)
            Next

            Try
                ' Assigning the diagram to an XYDiagram variable throws when it is of another
                ' type. The catch then tests for the 3D type and sets vt.
                Dim diagram As XYDiagram
                diagram = ChartControl1.Diagram
                ComboBox2.Text = diagram.AxisX.Label.Font.FontFamily.Name
                ComboBox1.Text = diagram.AxisX.Label.TextColor.Name
                tbc.Value = diagram.AxisX.Label.Angle
                ' A stored angle of 179 or more is shown as 30, so an angle of 180 appears as 30
                ' on the trackbar.
                If tbc.Value >= 179 Then
                    tbc.Value = 30
                End If

            Catch ex As Exception
                ' When the diagram is neither XY type, vt stays 0 and the font and color pickers
                ' keep no selection.
                If TypeOf ChartControl1.Diagram Is XYDiagram3D Then vt = 1
            End Try

            ' vt is 1 only when the loaded diagram is an XYDiagram3D. From then on, every axis-label
            ' edit casts the diagram to XYDiagram3D instead.
            If vt = 1 Then
                Try
                    Dim diagram As XYDiagram3D
                    diagram = ChartControl1.Diagram
                    ComboBox2.Text = diagram.AxisX.Label.Font.FontFamily.Name
                    ComboBox1.Text = diagram.AxisX.Label.TextColor.Name
                    tbc.Value = diagram.AxisX.Label.Angle
                    If tbc.Value >= 179 Then
                        tbc.Value = 30
                    End If

                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
        ' Passing "1" skips the save step, so opening the form never overwrites the saved files.
        ' vcarrega is set only after this first build.
        testa_chart("1")
        vcarrega = True
    End Sub

    ''' <summary>
    ''' The trackbar angle is copied onto the diagram before SaveToFile, so the saved XML holds it.
    ''' A failed cast is ignored so that the save still goes ahead.
    ''' </summary>
    Public Sub salva_chart()
        Try
            If vt = 0 Then
                CType(ChartControl1.Diagram, XYDiagram).AxisX.Label.Angle = tbc.Value
            Else
                CType(ChartControl1.Diagram, XYDiagram3D).AxisX.Label.Angle = tbc.Value
            End If
        Catch ex As Exception
        End Try


        Dim atabnome As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim atela As Integer = Trim(acha_tabn(tabp.Text))
            If atela > 0 Then atabnome = "Tabpage" & Trim(atela)
        Catch ex As Exception
        End Try


        ' Nothing in this method catches errors from here on. A missing folder, for example,
        ' reaches whichever caller wrapped the call, such as a menu handler.
        ChartControl1.SaveToFile(pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\" & vgauge & ".xml")
        Dim tpasta As String = pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\layout.ini"
        INIWrite(tpasta, vgauge, "tipo", DropDownList7.Text, False)
        If CheckBox1.Checked = True Then
            INIWrite(tpasta, vgauge, "legenda", "s", False)
        Else
            INIWrite(tpasta, vgauge, "legenda", "n", False)
        End If
        If CheckBox2.Checked = True Then
            INIWrite(tpasta, vgauge, "showvalue", "s", False)
        Else
            INIWrite(tpasta, vgauge, "showvalue", "n", False)
        End If
        ' The overwrite flag set to True replaces the previous backup on every save.
        IO.File.Copy(pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\layout.ini", pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\layout Backup.ini", True)
        MessageBox.Show(ActiveForm, "Modelo salvo.")
    End Sub

    Private Sub DropDownList7_SelectedValueChanged(sender As Object, e As EventArgs) Handles DropDownList7.SelectedValueChanged
        ' With one series, only that series changes view. With several, the template for
        ' data-bound series changes. With none, nothing changes. The text is parsed ignoring case,
        ' and text that is not an enum name throws.
        If ChartControl1.Series.Count = 1 Then
            ChartControl1.Series(0).ChangeView(CInt([Enum].Parse(GetType(ViewType), DropDownList7.Text, True)))
        ElseIf ChartControl1.Series.Count > 1 Then
            ChartControl1.SeriesTemplate.ChangeView(CInt([Enum].Parse(GetType(ViewType), DropDownList7.Text, True)))
        End If
        ' A view change can swap the diagram type, for example to a 3D view, so vt is recomputed
        ' here.
        vt = If(TypeOf ChartControl1.Diagram Is XYDiagram, 0, 1)
    End Sub

    Private Sub DropDownList12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DropDownList12.SelectedIndexChanged
        ChartControl1.PaletteName = DropDownList12.Text
    End Sub

    Private Sub DropDownList14_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DropDownList14.SelectedIndexChanged
        ChartControl1.AppearanceName = DropDownList14.Text
    End Sub

    Public Sub testa_chart(Optional n As String = "")
        ' Any argument other than "1" saves first. The call sits outside the Try, so save errors
        ' go to the caller.
        If n <> "1" Then salva_chart()
        Try

            Dim atabnome As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
            Try
                Dim atela As Integer = Trim(acha_tabn(tabp.Text))
                If atela > 0 Then atabnome = "Tabpage" & Trim(atela)
            Catch ex As Exception
            End Try

            Dim tpasta As String = pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\layout.ini"
            Dim vquery As String = nform.repq(INIRead(tpasta, vgauge, "value", "", False, False))

            ' A query containing "_memo" in any letter case is replaced by the .memo file's
            ' contents. Each line is appended after a space, so "SELECT a," and "b FROM t" become
            ' " SELECT a, b FROM t".
            If InStr(LCase(vquery), "_memo") > 0 Then
                Dim fileName As String = pastaprojeto & "\" & pasta & "\ini\" & atabnome & "\" & vgauge & ".memo"
                Dim sr As StreamReader = New StreamReader(fileName)
                vquery = ""
                Do While sr.Peek() <> -1
                    vquery = vquery & " " & sr.ReadLine()
                Loop
                sr.Close()
            End If

            If vquery <> "" Then
                ' The query reaches ExecutaSQLDataTable as the Text of a new TextBox.
                Dim atext As New TextBox
                atext.Text = vquery
                Dim dt As DataTable = nform.ExecutaSQLDataTable(atext, xstring(""), "", False, "", "")
                ChartControl1.Series.Clear()
                ' A two-column result becomes one explicit series, with column 0 as the argument
                ' and column 1 as the value. The chart-level binding is reset first.
                If dt.Columns.Count = 2 Then
                    ChartControl1.DataSource = DBNull.Value
                    ChartControl1.SeriesDataMember = ""
                    ChartControl1.SeriesTemplate.ArgumentDataMember = ""
                    ChartControl1.SeriesTemplate.ValueDataMembers.Clear()

                    ChartControl1.Series.Add(New Series())
                    ChartControl1.Series(0).ArgumentDataMember = dt.Columns(0).Caption
                    ChartControl1.Series(0).ValueDataMembers.AddRange(New String() {dt.Columns(1).Caption})
                    ChartControl1.Series(0).DataSource = dt
                    ChartControl1.Series(0).ChangeView(CInt([Enum].Parse(GetType(ViewType), DropDownList7.Text, True)))

                ElseIf dt.Columns.Count > 2 Then
                    ChartControl1.SeriesTemplate.ValueDataMembers.Clear()
                    If nform.repq(INIRead(tpasta, vgauge, "inverte", "", False, False)) = "s" Then
                        ChartControl1.SeriesTemplate.ArgumentDataMember = dt.Columns(0).Caption
                        ChartControl1.SeriesDataMember = dt.Columns(1).Caption
                    Else
                        ChartControl1.SeriesTemplate.ArgumentDataMember = dt.Columns(1).Caption
                        ChartControl1.SeriesDataMember = dt.Columns(0).Caption
                    End If
                    ChartControl1.SeriesTemplate.ValueDataMembers.AddRange(New String() {dt.Columns(2).Caption})
                    ChartControl1.SeriesTemplate.ChangeView(CInt([Enum].Parse(GetType(ViewType), DropDownList7.Text, True)))
                    ' The data source is assigned last, after the members and the view are set on
                    ' the template.
                    ChartControl1.DataSource = dt
                End If


            End If
            ' The handlers run again so that the legend and value labels follow the checkboxes on
            ' the newly built series.
            CheckBox1_CheckedChanged(DBNull.Value, New System.EventArgs())
            CheckBox2_CheckedChanged(DBNull.Value, New System.EventArgs())

            ' The title is rebuilt on every run. A font is applied only when both the font and
            ' size keys are non-blank. A size that CSng cannot convert throws into the outer
            ' catch, which shows "Erro(96)".
            Dim ct As New ChartTitle
            ct.Text = INIRead(tpasta, vgauge, "title", "", False, False)
            Dim ctfont As String
            Dim ctsize As String
            ctfont = ""
            ctsize = ""
            ctfont = INIRead(tpasta, vgauge, "title_font", "", False, False)
            ctsize = INIRead(tpasta, vgauge, "title_size", "", False, False)
            If Trim(ctfont) <> "" And Trim(ctsize) <> "" Then
                ct.Font = New System.Drawing.Font(ctfont, CSng(ctsize))
            End If
            ChartControl1.Titles.Clear()
            ChartControl1.Titles.Add(ct)

            grava_log(vgauge, vquery, "5= " & Now, "")

            ' ChangeView above may have replaced the diagram, so vt is recomputed before the angle
            ' is applied again.
            vt = If(TypeOf ChartControl1.Diagram Is XYDiagram, 0, 1)
            Try
                If vt = 0 Then
                    CType(ChartControl1.Diagram, XYDiagram).AxisX.Label.Angle = tbc.Value
                Else
                    CType(ChartControl1.Diagram, XYDiagram3D).AxisX.Label.Angle = tbc.Value
                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MessageBox.Show(ActiveForm, "Erro(96): " & ex.Message)
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ChartControl1.Legend.Visible = True
        Else
            ChartControl1.Legend.Visible = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        ' Exactly one series gets its own label setting. Zero or several series use the template
        ' instead.
        If ChartControl1.Series.Count = 1 Then
            If CheckBox2.Checked = True Then
                ChartControl1.Series(0).Label.Visible = True
            Else
                ChartControl1.Series(0).Label.Visible = False
            End If
        Else
            If CheckBox2.Checked = True Then
                ChartControl1.SeriesTemplate.Label.Visible = True
            Else
                ChartControl1.SeriesTemplate.Label.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each axis-label handler casts the diagram according to vt and swallows a failed cast, so an
    ''' edit on a diagram of another type does nothing.
    ''' </summary>
    Private Sub tbc_EditValueChanged(sender As Object, e As EventArgs) Handles tbc.EditValueChanged
        Try
            If vt = 0 Then
                CType(ChartControl1.Diagram, XYDiagram).AxisX.Label.Angle = tbc.Value
            Else
                CType(ChartControl1.Diagram, XYDiagram3D).AxisX.Label.Angle = tbc.Value
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            If vt = 0 Then
                CType(ChartControl1.Diagram, XYDiagram).AxisX.Label.TextColor = Color.FromName(ComboBox1.Text)
            Else
                CType(ChartControl1.Diagram, XYDiagram3D).AxisX.Label.TextColor = Color.FromName(ComboBox1.Text)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try
            If vt = 0 Then
                Dim diagram As XYDiagram
                diagram = ChartControl1.Diagram
                ' Only the family changes: the new font keeps the label's current size.
                diagram.AxisX.Label.Font = New Font(ComboBox2.Text, diagram.AxisX.Label.Font.Size)
            Else
                Dim diagram As XYDiagram3D
                diagram = ChartControl1.Diagram
                diagram.AxisX.Label.Font = New Font(ComboBox2.Text, diagram.AxisX.Label.Font.Size)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Try
            ' Errors from salva_chart, such as a failed file write, surface here as a message box.
            salva_chart()
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub TestarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestarToolStripMenuItem.Click
        Try
            ' An empty argument makes testa_chart save before rebuilding, and any error from that
            ' save is shown here.
            testa_chart("")
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub

End Class
