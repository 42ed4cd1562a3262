' Edits a DevExpress chart for the gauge named in vgauge and stores it in a folder for each tab
' page. Load finds the tab folder and loads the chart layout from that folder's XML when
' layout.ini marks the gauge "novo", or else from the Templates folder. It then fills the pickers
' for view type, palette, appearance, font and colour, and calls testa_chart("1") to bind data
' without saving. testa_chart runs the query stored under "value", rebuilds the series from the
' result and reapplies the legend, labels, title and axis angle. salva_chart writes the chart XML
' and the ini keys. The handlers use vt to pick the 2D or 3D diagram cast.
Imports System.IO
Imports DevExpress.XtraCharts
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.Sql
Imports Devart.Data.Oracle
Imports FirebirdSql.Data.FirebirdClient
Imports DevExpress.DataAccess.Excel
Imports DevExpress.DataAccess
Public Class Form10

    ''' <summary>
    ''' Set in Load, where it is 1 only for an XYDiagram3D, and again after the view type changes
    ''' or testa_chart rebuilds the chart, where it is 1 for any diagram that is not a 2D
    ''' XYDiagram. With 1 every later handler treats the diagram as XYDiagram3D.
    ''' </summary>
    Dim vt As Integer = 0
    Private Sub Form10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Dim v As String()
            Dim item As Object
            Dim vstring As String
            Label4.Text = vgauge
            ' The tab folder defaults to the selected tab index plus one, so index 2 gives
            ' "Tabpage3". A positive number from acha_tabn(tabp.Text) replaces it, and any failure
            ' there keeps the default. salva_chart and testa_chart repeat the same steps, so all
            ' three use the same folder.
            Dim vtab = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
            Try
                Dim itab As Integer = Trim(acha_tabn(tabp.Text))
                If itab > 0 Then vtab = "Tabpage" & Trim(itab)
            Catch ex As Exception
            End Try
            Dim v_arq = (pastaprojeto & "\" & pasta & "\ini\" & vtab & "\layout.ini")
            ' The chart saved for the tab is used only when the "modelo" key is "novo" and its XML
            ' exists. Otherwise the Templates copy is loaded, and if neither file exists the chart
            ' keeps its designer state.
            If Trim(INI.INIRead(v_arq, vgauge, "modelo", "", False, False)) = "novo" And System.IO.File.Exists(pastaprojeto & "\" & pasta & "\ini\" & vtab & "\" & vgauge & ".xml") Then
                If System.IO.File.Exists(pastaprojeto & "\" & pasta & "\ini\" & vtab & "\" & vgauge & ".xml") Then
                    ChartControl1.LoadFromFile(pastaprojeto & "\" & pasta & "\ini\" & vtab & "\" & vgauge & ".xml")
                End If
            Else
                If System.IO.File.Exists(pastaprojeto & "\" & pasta & "\Templates\" & vgauge & ".xml") Then
                    ChartControl1.LoadFromFile(pastaprojeto & "\" & pasta & "\Templates\" & vgauge & ".xml")
                End If
            End If

            Label4.Text = vgauge

            DropDownList7.Items.Clear()
            ' The view list holds every ViewType name. A saved "tipo" value selects the view last
            ' stored for this gauge.
            v = [Enum].GetNames(GetType(ViewType))
            For Each item In v
                DropDownList7.Items.Add(item)
            Next

            vstring = INI.INIRead(v_arq, vgauge, "tipo", "", False, False)
            If vstring <> "" Then DropDownList7.Text = vstring

            DropDownList12.Items.Clear()
            v = ChartControl1.GetPaletteNames()
            For Each item In v
                DropDownList12.Items.Add(item)
            Next
            ' The palette and appearance pickers open on the values the loaded XML brought in.
            DropDownList12.Text = ChartControl1.PaletteName


            DropDownList14.Items.Clear()
            v = ChartControl1.GetAppearanceNames()
            For Each item In v
                DropDownList14.Items.Add(item)
            Next
            DropDownList14.Text = ChartControl1.AppearanceName

            ' The legend defaults to shown, because any value other than "n" checks the box, even
            ' a missing key. Value labels default to hidden, because only "s" checks CheckBox2.
            If INI.INIRead(v_arq, vgauge, "legenda", "", False, False) = "n" Then
                CheckBox1.Checked = False
            Else
                CheckBox1.Checked = True
            End If

            If INI.INIRead(v_arq, vgauge, "showvalue", "", False, False) = "s" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If


            Dim fontFamily As System.Drawing.FontFamily
            For Each fontFamily In System.Drawing.FontFamily.Families
                ComboBox2.Items.Add(fontFamily.Name)
            Next

            ' The colour list is the KnownColor names, so ComboBox1_SelectedIndexChanged can turn
            ' the chosen text back into a colour with Color.FromName.
            v = [Enum].GetNames(GetType(System.Drawing.KnownColor))
            For Each item In v
                ComboBox1.Items.Add(item)
            Next
            ' The cast to XYDiagram throws for a 3D diagram. The catch records that in vt when the
            ' diagram is an XYDiagram3D, and the block below reads the same label settings from it.
            Try


                Dim diagram As XYDiagram = DirectCast(ChartControl1.Diagram, XYDiagram)
                ComboBox2.Text = diagram.AxisX.Label.Font.FontFamily.Name
                ComboBox1.Text = diagram.AxisX.Label.TextColor.Name
                tbc.Value = diagram.AxisX.Label.Angle
                ' A stored angle of 179 or more is shown as 30. For example, a saved 180 appears
                ' on the slider as 30.
                If tbc.Value >= 179 Then tbc.Value = 30

            Catch ex As Exception
                If TypeOf ChartControl1.Diagram Is XYDiagram3D Then vt = 1
            End Try
            If vt = 1 Then


                Try
                    Dim diagram3 As XYDiagram3D = DirectCast(ChartControl1.Diagram, XYDiagram3D)
                    ComboBox2.Text = diagram3.AxisX.Label.Font.FontFamily.Name
                    ComboBox1.Text = diagram3.AxisX.Label.TextColor.Name
                    tbc.Value = diagram3.AxisX.Label.Angle
                    If tbc.Value >= 179 Then tbc.Value = 30
                Catch ex As Exception

                End Try
            End If


        Catch ex As Exception
            ' An error is reported, but testa_chart and vcarrega still run afterwards.
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
        ' The "1" argument skips salva_chart, so opening the form never overwrites the saved XML
        ' or layout.ini.
        testa_chart("1")
        vcarrega = True
    End Sub

    ''' <summary>
    ''' Copies the slider angle into the diagram before saving, so the XML holds it. A cast that
    ''' does not match vt is ignored. Errors from SaveToFile, INIWrite or File.Copy are not caught
    ''' here and reach the caller.
    ''' </summary>
    Public Sub salva_chart()
        Try
            If vt = 0 Then
                Dim diagram As XYDiagram = DirectCast(ChartControl1.Diagram, XYDiagram)
                diagram.AxisX.Label.Angle = tbc.Value
            Else
                Dim diagram As XYDiagram3D = DirectCast(ChartControl1.Diagram, XYDiagram3D)
                diagram.AxisX.Label.Angle = tbc.Value
            End If
        Catch ex As Exception
        End Try
        Dim vtab = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim itab As Integer = Trim(acha_tabn(tabp.Text))
            If itab > 0 Then vtab = "Tabpage" & Trim(itab)
        Catch ex As Exception

        End Try
        ' Always saves into the tab folder, never to Templates. That is the file Load reads when
        ' "modelo" is "novo".
        ChartControl1.SaveToFile(pastaprojeto & "\" & pasta & "\ini\" & vtab & "\" & vgauge & ".xml")

        Dim v_arq = (pastaprojeto & "\" & pasta & "\ini\" & vtab & "\layout.ini")

        INI.INIWrite(v_arq, vgauge, "tipo", DropDownList7.Text, False)

        If CheckBox1.Checked = True Then
            INI.INIWrite(v_arq, vgauge, "legenda", "s", False)
        Else
            INI.INIWrite(v_arq, vgauge, "legenda", "n", False)
        End If


        If CheckBox2.Checked = True Then
            INI.INIWrite(v_arq, vgauge, "showvalue", "s", False)
        Else
            INI.INIWrite(v_arq, vgauge, "showvalue", "n", False)
        End If
        ' Overwrites any earlier "layout Backup.ini" with the layout.ini just written.
        System.IO.File.Copy(pastaprojeto & "\" & pasta & "\ini\" & vtab & "\layout.ini", pastaprojeto & "\" & pasta & "\ini\" & vtab & "\layout Backup.ini", True)
        System.Windows.Forms.MessageBox.Show(Form.ActiveForm, "Modelo salvo.")

    End Sub
    ''' <summary>
    ''' With exactly one series, that series changes its view. With more than one, the template
    ''' changes, which drives the series built from SeriesDataMember. With none, nothing changes.
    ''' Enum.Parse ignores case, but text that is not a ViewType name throws here.
    ''' </summary>
    Private Sub DropDownList7_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DropDownList7.SelectedValueChanged
        If ChartControl1.Series.Count = 1 Then
            ChartControl1.Series(0).ChangeView(CType([Enum].Parse(GetType(DevExpress.XtraCharts.ViewType), DropDownList7.Text, True), DevExpress.XtraCharts.ViewType))
        Else
            If ChartControl1.Series.Count > 1 Then
                ChartControl1.SeriesTemplate.ChangeView(CType([Enum].Parse(GetType(DevExpress.XtraCharts.ViewType), DropDownList7.Text, True), DevExpress.XtraCharts.ViewType))
            End If

        End If
        vt = If(TypeOf ChartControl1.Diagram Is XYDiagram, 0, 1)
    End Sub

    Private Sub DropDownList12_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DropDownList12.SelectedIndexChanged
        ChartControl1.PaletteName = DropDownList12.Text
    End Sub

    Private Sub DropDownList14_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DropDownList14.SelectedIndexChanged
        ChartControl1.AppearanceName = DropDownList14.Text
    End Sub

    Public Sub testa_chart(Optional n As String = "")
        ' This call sits outside the Try, so a failing save goes to the caller, for example
        ' TestarToolStripMenuItem_Click, and the chart is not rebuilt.
        If n <> "1" Then salva_chart()
        Try


            Dim vtab = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
            Try
                Dim itab As Integer = Trim(acha_tabn(tabp.Text))
                If itab > 0 Then vtab = "Tabpage" & Trim(itab)
            Catch ex As Exception
            End Try

            Dim v_arq = (pastaprojeto & "\" & pasta & "\ini\" & vtab & "\layout.ini")
            Dim v As System.Data.DataTable
            ' The query is whatever form1.repq returns for the gauge's "value" key.
            Dim vquery = form1.repq(INI.INIRead(v_arq, vgauge, "value", "", False, False))

            ' A query that contains "_memo" in any case is replaced by the text of <gauge>.memo in
            ' the tab folder. Each line is added with a leading space, so the SQL lines join
            ' without running together.
            If InStr(LCase(vquery), "_memo") > 0 Then
                Dim reader As StreamReader
                Dim arquivo_script = pastaprojeto & "\" & pasta & "\ini\" & vtab & "\" & vgauge & ".memo"
                reader = New StreamReader(arquivo_script)
                vquery = ""
                While reader.Peek <> -1
                    vquery = vquery & " " & reader.ReadLine
                End While
                reader.Close()
            End If

            ' With an empty query the existing series stay as they are. The legend, labels, title
            ' and angle below are still applied.
            If vquery <> "" Then
                Dim t As New TextBox
                ' ExecutaSQLDataTable takes the SQL from a TextBox, so a temporary one carries it.
                t.Text = vquery
                v = form1.ExecutaSQLDataTable(t, xstring(""), "", False, "")

                ChartControl1.Series.Clear()
                ' Two columns build one explicit series, with column 0 as the argument and column
                ' 1 as the value. The chart-level source and template bindings are cleared first
                ' so no extra series are generated. Columns are bound by Caption. With one or zero
                ' columns the series are cleared and nothing is bound.
                If v.Columns.Count = 2 Then
                    ChartControl1.DataSource = DBNull.Value
                    ChartControl1.SeriesDataMember = ""
                    ChartControl1.SeriesTemplate.ArgumentDataMember = ""
                    ChartControl1.SeriesTemplate.ValueDataMembers.Clear()
                    ChartControl1.Series.Add(New DevExpress.XtraCharts.Series())
                    ChartControl1.Series(0).ArgumentDataMember = v.Columns(0).Caption
                    ChartControl1.Series(0).ValueDataMembers.AddRange(New String() {v.Columns(1).Caption})
                    ChartControl1.Series(0).DataSource = v
                    ChartControl1.Series(0).ChangeView(CType([Enum].Parse(GetType(DevExpress.XtraCharts.ViewType), DropDownList7.Text, True), DevExpress.XtraCharts.ViewType))
                Else
                    ' Three or more columns generate one series per distinct value of the series
                    ' column, and column 2 gives the values. Later columns are ignored. For
                    ' example, columns (region, month, total) give one series per region with
                    ' months on the X axis, and "inverte" = "s" gives one series per month with
                    ' regions as arguments.
                    If v.Columns.Count > 2 Then
                        ChartControl1.SeriesTemplate.ValueDataMembers.Clear()

                        If form1.repq(INI.INIRead(v_arq, vgauge, "inverte", "", False, False)) = "s" Then
                            ChartControl1.SeriesTemplate.ArgumentDataMember = v.Columns(0).Caption
                            ChartControl1.SeriesDataMember = v.Columns(1).Caption

                        Else
                            ChartControl1.SeriesTemplate.ArgumentDataMember = v.Columns(1).Caption
                            ChartControl1.SeriesDataMember = v.Columns(0).Caption

                        End If

                        ChartControl1.SeriesTemplate.ValueDataMembers.AddRange(New String() {v.Columns(2).Caption})
                        ChartControl1.SeriesTemplate.ChangeView(CType([Enum].Parse(GetType(DevExpress.XtraCharts.ViewType), DropDownList7.Text, True), DevExpress.XtraCharts.ViewType))
                        ' The data source is set last, after the argument, series and value
                        ' members it needs are in place.
                        ChartControl1.DataSource = v
                    End If
                End If
            End If
            ' The handlers are called directly so legend and label visibility reach the rebuilt
            ' series. Both ignore their sender.
            CheckBox1_CheckedChanged(DBNull.Value, New EventArgs())
            CheckBox2_CheckedChanged(DBNull.Value, New EventArgs())
            Dim titulo As New ChartTitle
            titulo.Text = INI.INIRead(v_arq, vgauge, "title", "", False, False)
            Dim myFonte As String = ""
            Dim mySize As String = ""
            myFonte = INI.INIRead(v_arq, vgauge, "title_font", "", False, False)
            mySize = INI.INIRead(v_arq, vgauge, "title_size", "", False, False)
            ' The font is applied only when both name and size are present. A size that CSng
            ' cannot parse throws and is reported as "Erro(96)".
            If Trim(myFonte) <> "" And Trim(mySize) <> "" Then
                titulo.Font = New Font(myFonte, CSng(mySize))
            End If
            ' Clearing first keeps exactly one title after repeated tests.
            ChartControl1.Titles.Clear()
            ChartControl1.Titles.Add(titulo)
            grava_log(vgauge, vquery, "5= " & Now(), "")

            ' A rebuild can change the diagram type, so vt is set again before the slider angle is
            ' applied.
            vt = If(TypeOf ChartControl1.Diagram Is XYDiagram, 0, 1)
            Try
                If vt = 0 Then
                    Dim diagram As XYDiagram = DirectCast(ChartControl1.Diagram, XYDiagram)
                    diagram.AxisX.Label.Angle = tbc.Value
                Else
                    Dim diagram As XYDiagram3D = DirectCast(ChartControl1.Diagram, XYDiagram3D)
                    diagram.AxisX.Label.Angle = tbc.Value
                End If
            Catch ex As Exception
            End Try


        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "Erro(96): " & ex.Message)
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ChartControl1.Legend.Visible = True
        Else
            ChartControl1.Legend.Visible = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged
        ' Exactly one series means the explicit series from the two-column case. Zero or several
        ' series use the template instead.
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
    ''' Applies the angle live. If vt does not match the actual diagram, the cast throws and the
    ''' change is dropped silently.
    ''' </summary>
    Private Sub tbc_EditValueChanged(sender As Object, e As EventArgs) Handles tbc.EditValueChanged
        Try
            If vt = 0 Then
                Dim diagram As XYDiagram = DirectCast(ChartControl1.Diagram, XYDiagram)
                diagram.AxisX.Label.Angle = tbc.Value
            Else
                Dim diagram As XYDiagram3D = DirectCast(ChartControl1.Diagram, XYDiagram3D)
                diagram.AxisX.Label.Angle = tbc.Value
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            If vt = 0 Then
                Dim diagram As XYDiagram = DirectCast(ChartControl1.Diagram, XYDiagram)
                diagram.AxisX.Label.TextColor = System.Drawing.Color.FromName(ComboBox1.Text)
            Else
                Dim diagram As XYDiagram3D = DirectCast(ChartControl1.Diagram, XYDiagram3D)
                diagram.AxisX.Label.TextColor = System.Drawing.Color.FromName(ComboBox1.Text)
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try
            If vt = 0 Then
                Dim diagram As XYDiagram = DirectCast(ChartControl1.Diagram, XYDiagram)
                ' Only the font family changes. The current label font size is kept.
                diagram.AxisX.Label.Font = New System.Drawing.Font(ComboBox2.Text, diagram.AxisX.Label.Font.Size)
            Else
                Dim diagram As XYDiagram3D = DirectCast(ChartControl1.Diagram, XYDiagram3D)
                diagram.AxisX.Label.Font = New System.Drawing.Font(ComboBox2.Text, diagram.AxisX.Label.Font.Size)
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Try
            salva_chart()
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub TestarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestarToolStripMenuItem.Click
        Try
            ' Called without an argument, so salva_chart runs first. Testing therefore also writes
            ' the XML and layout.ini and shows "Modelo salvo."
            testa_chart()
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub
End Class
