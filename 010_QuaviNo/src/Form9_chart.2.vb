' Fills a chart settings form for the chart named by vgauge from the files kept in its tab folder,
' then hands control to the chart helpers. The Load handler picks the TabpageN folder, may restore
' a saved chart layout from XML, loads the query text from the INI or from .memo files, and sets
' every option control from INI keys. It fills the view-type, palette, appearance and font lists,
' then reads the axis label settings from the diagram, trying a 2D XYDiagram first and then an
' XYDiagram3D. It ends by calling testa_chart_new and setting vcarrega. When qsql is non-empty it
' saves and closes the form at once, so the form is never used interactively.
Imports System.IO
Imports DevExpress.XtraCharts

Partial Public Class Form9_chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything from the tab lookup to testa_chart_new sits in one Try, so the first exception
    ''' shows a message and skips the remaining fields. The lines after that Try, setting vcarrega
    ''' and the qsql auto-save, still run afterwards.
    ''' </summary>
    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.ContextMenuStrip = ContextMenuStrip1
        form1.indelete = False
        deta = ""
        manual_translate(Me, "grafico")
        ' --------------------mude o tutorial
        tutorial(MenuStrip1, "grafico")

        idioma(Me, "grafico")
        Dim fonte As FontFamily
        Dim y As String, value As Object, i As Integer
        Dim selTabPage, vp2 As String
        Dim pa As Integer
        ' SelectedTabPageIndex is zero-based, so index 0 gives "Tabpage1". This is the fallback
        ' when the lookup below fails or returns zero or less.
        selTabPage = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            ' The result of acha_tabn for tabp.Text is converted to Integer. Any failure, such as
            ' non-numeric text, is swallowed and the default folder is kept. A result of 3 gives
            ' "Tabpage3".
            pa = Trim(form1.acha_tabn(tabp.Text))
            If pa > 0 Then
                selTabPage = "Tabpage" & Trim(pa)
            End If
        Catch ex As Exception
        End Try
        ' All files for this chart (layout.ini, vgauge.xml and the .memo files) sit in the same
        ' pastaprojeto\pasta\ini\TabpageN folder, and vgauge is used as the INI section name.
        vp2 = form1.pastaprojeto & "\" & pasta & "\ini\" & selTabPage & "\layout.ini"

        Try
            ' The saved XML layout is applied only when the "modelo" key equals "novo" after
            ' trimming and the file exists. Otherwise the chart keeps its designer layout. VB's
            ' And does not short-circuit, so File.Exists runs even when modelo differs.
            If Trim(INIRead(vp2, vgauge, "modelo", "", False, False)) = "novo" And File.Exists(form1.pastaprojeto & "\" & pasta & "\ini\" & selTabPage & "\" & vgauge & ".xml") = True Then
                If File.Exists(form1.pastaprojeto & "\" & pasta & "\ini\" & selTabPage & "\" & vgauge & ".xml") = True Then
                    ChartControl1.LoadFromFile(form1.pastaprojeto & "\" & pasta & "\ini\" & selTabPage & "\" & vgauge & ".xml")
                End If
            End If
            label4.Text = vgauge
            ' This label uses the selected tab index directly, not the acha_tabn result, so it can
            ' name a different tab than the folder in vp2.
            label56.Text = "Tabpage" & form1.TabControl1.SelectedTabPageIndex + 1
            y = INIRead(vp2, vgauge, "value", "", False, False)
            ' A "value" key containing "_memo" in any case means the query text lives in .memo
            ' files. The main .memo must exist, or the StreamReader throws and jumps to the outer
            ' Catch. The d, e and dr files are read only if they exist.
            If InStr(LCase(y), "_memo") > 0 Then
                Dim arquivo As String
                arquivo = form1.pastaprojeto & "\" & pasta & "\ini\" & selTabPage & "\" & vgauge & ".memo"
                Dim leitor As New StreamReader(arquivo)
                TextBox1.Text = ""
                Do While leitor.Peek() <> -1
                    ' Each line gets a leading space and a trailing vbNewLine. A file with lines
                    ' "a" and "b" becomes " a" + vbNewLine + " b" + vbNewLine.
                    TextBox1.Text = TextBox1.Text & " " & leitor.ReadLine() & vbNewLine
                Loop
                leitor.Close()
                arquivo = form1.pastaprojeto & "\" & pasta & "\ini\" & selTabPage & "\" & vgauge & "d.memo"
                If File.Exists(arquivo) Then
                    Dim leitor2 As New StreamReader(arquivo)
                    textbox1d.Text = ""
                    Do While leitor2.Peek() <> -1
                        textbox1d.Text = textbox1d.Text & " " & leitor2.ReadLine() & vbNewLine
                    Loop
                    leitor2.Close()
                End If
                arquivo = form1.pastaprojeto & "\" & pasta & "\ini\" & selTabPage & "\" & vgauge & "e.memo"
                If File.Exists(arquivo) Then
                    Dim leitor3 As New StreamReader(arquivo)
                    textbox1e.Text = ""
                    Do While leitor3.Peek() <> -1
                        textbox1e.Text = textbox1e.Text & " " & leitor3.ReadLine() & vbNewLine
                    Loop
                    leitor3.Close()
                End If
                arquivo = form1.pastaprojeto & "\" & pasta & "\ini\" & selTabPage & "\" & vgauge & "dr.memo"
                If File.Exists(arquivo) Then
                    Dim leitor4 As New StreamReader(arquivo)
                    MemoEdit1.Text = ""
                    Do While leitor4.Peek() <> -1
                        MemoEdit1.Text = MemoEdit1.Text & " " & leitor4.ReadLine() & vbNewLine
                    Loop
                    leitor4.Close()
                End If
            Else
                If y <> "" Then
                    TextBox1.Text = y
                End If
            End If
            ' A non-empty qsql replaces whatever query text was loaded above.
            If Trim(qsql) <> "" Then
                TextBox1.Text = qsql
            End If
            ' If the "limite" key is absent, the value "20" passed to INIRead is shown.
            TextBox3.Text = INIRead(vp2, vgauge, "limite", "20", False, False)
            TextBox6.Text = INIRead(vp2, vgauge, "cleg", "", False, False)
            ' rodardrill runs here, after the query, limit and cleg fields are filled and before
            ' the remaining fields are read.
            rodardrill()

            ' Val keeps only the leading number, so "300px" gives 300 and "abc" gives 0. An empty
            ' key falls back to 300 for height and 600 for width.
            y = INIRead(vp2, vgauge, "height", "", False, False)
            If y <> "" Then
                TextBox10.Text = Val(y)
            Else
                TextBox10.Text = 300
            End If
            y = INIRead(vp2, vgauge, "width", "", False, False)
            If y <> "" Then
                TextBox9.Text = Val(y)
            Else
                TextBox9.Text = 600
            End If
            y = INIRead(vp2, vgauge, "labelnumerocolor", "", False, False)
            If y <> "" Then
                LinkLabel4.ForeColor = Color.FromName(y)
            End If

            TextBox2.Text = INIRead(vp2, vgauge, "title", "", False, False)
            TextBox17.Text = INIRead(vp2, vgauge, "conexao", "", False, False)
            TextBox4.Text = INIRead(vp2, vgauge, "campos_drill", "", False, False)
            TextBox18.Text = INIRead(vp2, vgauge, "id", "", False, False)
            TextBox21.Text = INIRead(vp2, vgauge, "aoclicar", "", False, False)
            TextBox22.Text = INIRead(vp2, vgauge, "nocaminho", "", False, False)
            If TextBox18.Text = "" Then

            End If
            ListBox1.Items.Clear()

            DropDownList7.Items.Clear()
            ComboBox5.Items.Clear()
            ComboBox6.Items.Clear()
            ComboBox7.Items.Clear()
            ComboBox8.Items.Clear()
            ComboBox1.Items.Clear()
            ComboBox9.Items.Clear()
            ComboBox10.Items.Clear()
            ' "grid" checks CheckBox18, "bi" checks CheckBox17 and "ambos" checks both. Any other
            ' value leaves both boxes as they were.
            y = INIRead(vp2, vgauge, "drilltipo", "grid", False, False)
            If y = "grid" Then
                CheckBox18.Checked = True
            End If
            If y = "bi" Then
                CheckBox17.Checked = True
            End If
            If y = "ambos" Then
                CheckBox17.Checked = True
                CheckBox18.Checked = True
            End If
            Dim strarray() As String
            ' The names of the DevExpress ViewType enum fill all eight series-type lists. The keys
            ' tipo and tipo1 to tipo7 then select one entry in each list, but only when the key is
            ' non-empty.
            strarray = System.Enum.GetNames(GetType(ViewType))
            For Each value In strarray
                DropDownList7.Items.Add(value)
                ComboBox5.Items.Add(value)
                ComboBox6.Items.Add(value)
                ComboBox7.Items.Add(value)
                ComboBox8.Items.Add(value)
                ComboBox1.Items.Add(value)
                ComboBox9.Items.Add(value)
                ComboBox10.Items.Add(value)
            Next
            y = INIRead(vp2, vgauge, "tipo", "", False, False)
            If y <> "" Then
                DropDownList7.Text = y
            End If
            ' A non-empty qserie overrides the "tipo" key for the main series type.
            If qserie <> "" Then
                DropDownList7.Text = qserie
            End If
            y = INIRead(vp2, vgauge, "tipo1", "", False, False)
            If y <> "" Then
                ComboBox5.Text = y
            End If
            y = INIRead(vp2, vgauge, "tipo2", "", False, False)
            If y <> "" Then
                ComboBox6.Text = y
            End If
            y = INIRead(vp2, vgauge, "tipo3", "", False, False)
            If y <> "" Then
                ComboBox7.Text = y
            End If
            y = INIRead(vp2, vgauge, "tipo4", "", False, False)
            If y <> "" Then
                ComboBox8.Text = y
            End If
            y = INIRead(vp2, vgauge, "tipo5", "", False, False)
            If y <> "" Then
                ComboBox1.Text = y
            End If
            y = INIRead(vp2, vgauge, "tipo6", "", False, False)
            If y <> "" Then
                ComboBox9.Text = y
            End If
            y = INIRead(vp2, vgauge, "tipo7", "", False, False)
            If y <> "" Then
                ComboBox10.Text = y
            End If
            DropDownList12.Items.Clear()
            ' Palette names pass through tradp before display. The current palette name is
            ' translated the same way so it matches an entry in the list.
            strarray = ChartControl1.GetPaletteNames()
            For Each value In strarray

                DropDownList12.Items.Add(tradp(value))
            Next
            DropDownList12.Text = tradp(ChartControl1.PaletteName)
            DropDownList14.Items.Clear()
            strarray = ChartControl1.GetAppearanceNames()
            For Each value In strarray
                DropDownList14.Items.Add(tradp(value))

            Next
            DropDownList14.Text = tradp(ChartControl1.AppearanceName)
            ' Defaults differ per key. For "legenda", only an exact "n" unchecks the box, so a
            ' missing key leaves it checked. "labelvis" and "labelvisy" default to "n", so a
            ' missing key leaves them unchecked.
            y = INIRead(vp2, vgauge, "legenda", "", False, False)
            If y = "n" Then
                CheckBox1.Checked = False
            Else
                CheckBox1.Checked = True
            End If
            y = INIRead(vp2, vgauge, "labelvis", "n", False, False)
            If y = "n" Then
                CheckBox10.Checked = False
            Else
                CheckBox10.Checked = True
            End If
            y = INIRead(vp2, vgauge, "labelvisy", "n", False, False)
            If y = "n" Then
                CheckBox11.Checked = False
            Else
                CheckBox11.Checked = True
            End If
            ' These strings are assigned straight to Boolean Checked. VB converts "True" and
            ' "False" in any case. Any other text raises InvalidCastException, which jumps to the
            ' outer Catch and leaves every later field unread.
            y = INIRead(vp2, vgauge, "eixoxdata", "False", False, False)
            CheckBox20.Checked = y
            y = INIRead(vp2, vgauge, "chnivel", "False", False, False)
            CheckBox24.Checked = y
            y = INIRead(vp2, vgauge, "preproces", "True", False, False)
            CheckBox21.Checked = y
            y = INIRead(vp2, vgauge, "mtendencia", "False", False, False)
            CheckBox22.Checked = y
            y = INIRead(vp2, vgauge, "respBI", "False", False, False)
            CheckBox29.Checked = y
            y = INIRead(vp2, vgauge, "npercent", "False", False, False)
            CheckBox30.Checked = y
            y = INIRead(vp2, vgauge, "pquery", "False", False, False)
            CheckBox26.Checked = y
            y = INIRead(vp2, vgauge, "pid", "False", False, False)
            CheckBox25.Checked = y
            y = INIRead(vp2, vgauge, "plabelx", "False", False, False)
            CheckBox27.Checked = y
            y = INIRead(vp2, vgauge, "plabely", "False", False, False)
            CheckBox28.Checked = y
            y = INIRead(vp2, vgauge, "topn", "", False, False)
            TextBox5.Text = y
            y = INIRead(vp2, vgauge, "topoutros", "False", False, False)
            CheckBox23.Checked = y
            y = INIRead(vp2, vgauge, "legendaabaixo", "", False, False)
            ' Each flag has its own true token: "s" here, "sim" for rotate and paineis, "True" for
            ' invisivel and nomarker. vcheia is the reverse: it is checked for any value except
            ' "nao", so a missing key, which reads as "nao", leaves it unchecked.
            If y <> "s" Then
                CheckBox5.Checked = False
            Else
                CheckBox5.Checked = True
            End If
            y = INIRead(vp2, vgauge, "vcheia", "nao", False, False)
            If y = "nao" Then
                vcheia.Checked = False
            Else
                vcheia.Checked = True
            End If
            y = INIRead(vp2, vgauge, "rotate", "", False, False)
            If y = "sim" Then
                CheckBox8.Checked = True
            Else
                CheckBox8.Checked = False
            End If
            y = INIRead(vp2, vgauge, "showvalue", "", False, False)
            If y = "s" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If
            y = INIRead(vp2, vgauge, "direction", "False", False, False)
            ' Surrounding spaces are trimmed so " True " still converts to a Boolean.
            CheckBox16.Checked = Trim(y)
            y = INIRead(vp2, vgauge, "scaletype", "False", False, False)
            CheckBox19.Checked = Trim(y)
            y = INIRead(vp2, vgauge, "showmilhares", "", False, False)
            If y = "s" Then
                CheckBox7.Checked = True
            Else
                CheckBox7.Checked = False
            End If
            y = INIRead(vp2, vgauge, "showcifrao", "", False, False)
            If y = "s" Then
                CheckBox9.Checked = True
            Else
                CheckBox9.Checked = False
            End If
            y = INIRead(vp2, vgauge, "borda", "", False, False)
            If y = "s" Then
                CheckBox13.Checked = True
            Else
                CheckBox13.Checked = False
            End If
            y = INIRead(vp2, vgauge, "invisivel", "False", False, False)
            If y = "True" Then
                CheckBox14.Checked = True
            Else
                CheckBox14.Checked = False
            End If
            y = INIRead(vp2, vgauge, "nomarker", "False", False, False)
            If y = "True" Then
                CheckBox15.Checked = True
            Else
                CheckBox15.Checked = False
            End If
            y = INIRead(vp2, vgauge, "showcifraoy", "", False, False)
            If y = "s" Then
                CheckBox6.Checked = True
            Else
                CheckBox6.Checked = False
            End If
            y = INIRead(vp2, vgauge, "inverte", "", False, False)
            If y = "s" Then
                CheckBox3.Checked = True
            Else
                CheckBox3.Checked = False
            End If
            y = INIRead(vp2, vgauge, "paineis", "", False, False)
            If y = "sim" Then
                CheckBox12.Checked = True
            Else
                CheckBox12.Checked = False
            End If
            qfonte()
            ' InStr looks for the family name inside the excluded list, so a family is skipped
            ' whenever its name occurs anywhere in that list. For example, "Magneto" is left out.
            For Each fonte In FontFamily.Families
                If InStr("Aharoni,Berlin sans fb-demi,Brush scrip mt,Harlow solid italic,Magneto,Mono type corsiva,Palace script mt,Vivaldi,Cambia Math", fonte.Name) = 0 Then ComboBox3.Items.Add(fonte.Name)
            Next
            Dim t As ChartTitle = New ChartTitle
            t.Text = form1.repc(TextBox2.Text, "", Nothing, Nothing)
            ' ComboBox2 gets every installed family, with no exclusions.
            For Each fonte In FontFamily.Families
                ComboBox2.Items.Add(fonte.Name)
            Next
            Try
                ' The cast throws for any diagram that is not an XYDiagram. For an XYDiagram3D the
                ' Catch uses vt = 1 to retry the axis settings as XYDiagram3D.
                Dim diagram As DevExpress.XtraCharts.XYDiagram = CType(Me.ChartControl1.Diagram, DevExpress.XtraCharts.XYDiagram)
                ComboBox2.Text = CType(diagram.AxisX.Label, DevExpress.XtraCharts.AxisLabel).Font.FontFamily.Name
                CheckBox8.Visible = True
                tbc.Value = CType(diagram.AxisX.Label, DevExpress.XtraCharts.AxisLabel).Angle
                ' Angles of 179 or more are replaced by 30. For example, 180 becomes 30 and 90
                ' stays 90.
                If tbc.Value >= 179 Then
                    tbc.Value = 30
                End If
                tbcfonte.Text = CType(diagram.AxisX.Label, DevExpress.XtraCharts.AxisLabel).Font.Size
                tbcfontev.Text = INIRead(vp2, vgauge, "tbcfontev", "8", False, False)
                tbcfonteg.Text = INIRead(vp2, vgauge, "title_size", "8", False, False)
                ' Track2.Value is converted from the tborda string here, so a non-numeric value
                ' falls into the Catch below, which hides CheckBox8.
                Track2.Value = INIRead(vp2, vgauge, "tborda", "1", False, False)
            Catch ex As Exception
                CheckBox8.Visible = False
                If TypeOf Me.ChartControl1.Diagram Is DevExpress.XtraCharts.XYDiagram3D Then vt = 1
            End Try
            ' The 3D block repeats the same reads on an XYDiagram3D and ignores any error it
            ' raises. vt is not reset in this handler, so a value of 1 set earlier also triggers
            ' this block.
            If vt = 1 Then
                Try
                    Dim diagram3d As DevExpress.XtraCharts.XYDiagram3D = CType(Me.ChartControl1.Diagram, DevExpress.XtraCharts.XYDiagram3D)
                    tbc.Value = CType(diagram3d.AxisX.Label, DevExpress.XtraCharts.AxisLabel).Angle
                    If tbc.Value >= 179 Then
                        tbc.Value = 30
                    End If
                    tbcfonte.Text = CType(diagram3d.AxisX.Label, DevExpress.XtraCharts.AxisLabel).Font.Size
                    tbcfontev.Text = INIRead(vp2, vgauge, "tbcfontev", "8", False, False)
                    tbcfonteg.Text = INIRead(vp2, vgauge, "title_size", "8", False, False)
                    Track2.Value = INIRead(vp2, vgauge, "tborda", "1", False, False)
                    ComboBox2.Text = CType(diagram3d.AxisX.Label, DevExpress.XtraCharts.AxisLabel).Font.FontFamily.Name
                Catch ex As Exception
                End Try
            End If
            ' Only "s" checks the percentage box. The default "n" leaves it unchecked.
            y = INIRead(vp2, vgauge, "porcentagem", "n", False, False)
            If y = "s" Then
                CheckBox4.Checked = True
            Else
                CheckBox4.Checked = False
            End If
            Dim vp As String = form1.pconfig()
            ' The tab count and names come from the project section of the file returned by
            ' form1.pconfig. An empty or non-numeric count gives Val = 0, which is raised to 1. A
            ' count of "4" adds tabpages1 to tabpages4 to both lists.
            Dim npages As String = INIRead(vp, projeto, "tabpages", "", False, False)
            Dim n As Integer = CInt(Val(npages))
            If n = 0 Then
                n = 1
            End If

            ComboBox4.Items.Clear()
            ComboBox11.Items.Clear()
            For i = 1 To n
                ComboBox4.Items.Add(INIRead(vp, projeto, "tabpages" & Trim(i), "", False, False))
                ComboBox11.Items.Add(INIRead(vp, projeto, "tabpages" & Trim(i), "", False, False))
            Next
            ' This call passes only three arguments to INIRead, unlike the others, so its
            ' remaining parameters take their declared defaults.
            ComboBox4.Text = INIRead(vp2, vgauge, "tabpage")
            ComboBox11.Text = INIRead(vp2, vgauge, "drillbi")
            ' Tooltips are enabled on the chart and on new series from the template. Crosshair
            ' labels are turned off.
            ChartControl1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
            ChartControl1.CrosshairOptions.ShowCrosshairLabels = False
            ChartControl1.SeriesTemplate.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
            ' The chart control is renamed to the chart's own name, vgauge.
            ChartControl1.Name = vgauge

            ' The hot-track handler is attached on each Load and is not detached in this handler.
            AddHandler ChartControl1.ObjectHotTracked, AddressOf ChartControl1_ObjectHotTracked
            testa_chart_new()
        Catch ex As Exception
            ' Any error in the block above is shown in a message box owned by the currently active
            ' form. The remaining settings are left as they were.
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
        ' vcarrega becomes True even after an error, once all loading is done.
        vcarrega = True
        ' With a non-empty qsql, salvar runs and the form closes before the user can interact. Any
        ' settings skipped by an earlier error are not filled in when salvar runs.
        If Trim(qsql) <> "" Then
            salvar()
            Me.Close()
        End If
    End Sub

End Class
