' Event handlers for a chart-editing form that apply font, color and angle choices straight to
' ChartControl1's diagram, legend, titles and series labels, plus menu actions that validate and
' save the chart, test it, mark it for deletion or close the form. The field vt selects the
' diagram type: when it is 0 the handlers cast the diagram to XYDiagram, otherwise to XYDiagram3D,
' so vt must match the chart's diagram or the cast throws. Saving always goes through salvar,
' which runs its checks before calling salva_chart. rodardrill runs the SQL in MemoEdit1 and fills
' GridView2 with one formatting row per result column. qfonte restores editor fonts and colors
' from the INI file, and tradp and tradpe translate chart style names in both directions.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports System.Data.Common
Imports Newtonsoft.Json.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraCharts.Designer
Partial Public Class Form9_chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on tbc_EditValueChanged can attach to it; its
    ''' Value becomes the 3D X-axis label angle.
    ''' </summary>
    Private WithEvents tbc As DevExpress.XtraEditors.TrackBarControl

    ''' <summary>
    ''' Only the size comes from tbcfonte: the axis label keeps its current family, while the legend
    ''' takes its family from ComboBox2. Non-numeric text makes CSng throw, and the Catch leaves
    ''' both fonts as they were.
    ''' </summary>
    Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcfonte.SelectedIndexChanged
        Try
            If vt = 0 Then
                Dim diagram As XYDiagram = DirectCast(Me.ChartControl1.Diagram, XYDiagram)
                diagram.AxisX.Label.Font = New System.Drawing.Font(diagram.AxisX.Label.Font.FontFamily, CSng(tbcfonte.Text))
                ChartControl1.Legend.Font = New System.Drawing.Font(ComboBox2.Text, CSng(tbcfonte.Text))
            Else
                Dim diagram As XYDiagram3D = DirectCast(Me.ChartControl1.Diagram, XYDiagram3D)
                diagram.AxisX.Label.Font = New System.Drawing.Font(diagram.AxisX.Label.Font.FontFamily, CSng(tbcfonte.Text))
                ChartControl1.Legend.Font = New System.Drawing.Font(ComboBox2.Text, CSng(tbcfonte.Text))
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Casts only to XYDiagram3D, so on a 2D chart the cast throws, the Catch absorbs it and the
    ''' angle is left unchanged.
    ''' </summary>
    Private Sub tbc_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbc.EditValueChanged
        Try

            Dim diagram As XYDiagram3D = DirectCast(Me.ChartControl1.Diagram, XYDiagram3D)
            diagram.AxisX.Label.Angle = tbc.Value
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The template's label font is replaced first, then every existing series copies the
    ''' template's family with the new size. Series created later from the template get the size
    ''' too, while series already present need the loop.
    ''' </summary>
    Private Sub tbcfontev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcfontev.SelectedIndexChanged
        ChartControl1.SeriesTemplate.Label.Font = New System.Drawing.Font(ChartControl1.SeriesTemplate.Label.Font.FontFamily, CSng(tbcfontev.Text))
        For Each series1 As DevExpress.XtraCharts.Series In ChartControl1.Series
            series1.Label.Font = New System.Drawing.Font(ChartControl1.SeriesTemplate.Label.Font.FontFamily, CSng(tbcfontev.Text))
        Next
    End Sub

    ''' <summary>
    ''' The dialog opens on the chart's current background color; Cancel leaves the background
    ''' unchanged.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ColorDialog1.Color = ChartControl1.BackColor
        Catch ex As Exception

        End Try
        If (ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ChartControl1.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' The dialog is preloaded from the X-axis label color only, but OK applies the chosen color to
    ''' both the axis labels and the legend text so they stay matched.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            If vt = 0 Then
                Dim diagram As XYDiagram = DirectCast(Me.ChartControl1.Diagram, XYDiagram)
                ColorDialog1.Color = diagram.AxisX.Label.TextColor
            Else
                Dim diagram As XYDiagram3D = DirectCast(Me.ChartControl1.Diagram, XYDiagram3D)
                ColorDialog1.Color = diagram.AxisX.Label.TextColor
            End If
        Catch ex As Exception

        End Try

        If (ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            If vt = 0 Then
                Dim diagram As XYDiagram = DirectCast(Me.ChartControl1.Diagram, XYDiagram)
                diagram.AxisX.Label.TextColor = ColorDialog1.Color
                ChartControl1.Legend.TextColor = ColorDialog1.Color
            Else

                Dim diagram As XYDiagram3D = DirectCast(Me.ChartControl1.Diagram, XYDiagram3D)
                diagram.AxisX.Label.TextColor = ColorDialog1.Color
                ChartControl1.Legend.TextColor = ColorDialog1.Color
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the first title is edited, and the handler returns at once when there are no titles. A
    ''' fresh ColorDialog is used here instead of the shared ColorDialog1.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        If Me.ChartControl1.Titles.Count = 0 Then Exit Sub
        Dim title As ChartTitle = Me.ChartControl1.Titles(0)
        Dim dlg = New ColorDialog()
        dlg.Color = title.TextColor
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            title.TextColor = dlg.Color
        End If
    End Sub

    ''' <summary>
    ''' The font is built from ComboBox3's family and this combo's size before the title check, so
    ''' bad input throws even when there are no titles; only the first title receives it.
    ''' </summary>
    Private Sub tbcfonteg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcfonteg.SelectedIndexChanged
        Dim fonts As System.Drawing.Font = New System.Drawing.Font(ComboBox3.Text, CSng(tbcfonteg.Text))
        If Me.ChartControl1.Titles.Count > 0 Then
            Dim titulo As ChartTitle = Me.ChartControl1.Titles(0)
            titulo.Font = fonts

        End If


    End Sub

    Private Sub SairToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
    End Sub

    ''' <summary>
    ''' Tooltips and crosshair labels are switched off before salvar, so the saved chart already has
    ''' them off when testa_chart_new runs. The series-template change sits in its own Try so a
    ''' failure there does not stop the save.
    ''' </summary>
    Private Sub TestarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestarToolStripMenuItem1.Click
        Me.ChartControl1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.False
        Me.ChartControl1.CrosshairOptions.ShowCrosshairLabels = False
        Try
            Me.ChartControl1.SeriesTemplate.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.False
        Catch ex As Exception

        End Try
        salvar()
        testa_chart_new()

    End Sub

    ''' <summary>
    ''' Close raises the form's closing events, so form1.indelete is already True when they run.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem1.Click
        form1.indelete = True
        Me.Close()
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks run in order and the first failure exits without saving: a Pie chart with CheckBox15
    ''' checked gets a message box, and non-numeric TextBox9 or TextBox10 gets a status message.
    ''' salva_chart is reached only when all checks pass.
    ''' </summary>
    Sub salvar()
        If DropDownList7.Text = "Pie" And CheckBox15.Checked = True Then
            MessageBox.Show(Form.ActiveForm, "Atenção, tipo PIE deve estar com MARCADOR DESATIVADO, na aba diversos", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Trim(TextBox18.Text) = "" Then

        End If

        If Not IsNumeric(TextBox9.Text) Then

            status.Text = "Digite um nro valido."
            Exit Sub
        End If
        If Not IsNumeric(TextBox10.Text) Then

            status.Text = "Digite um nro valido."
            Exit Sub
        End If

        salva_chart()
        Try

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Does nothing when MemoEdit1 is blank. The reader is used only for its schema: no data rows
    ''' are read, and GridView2 receives one row per result column.
    ''' </summary>
    Sub rodardrill()
        Dim stringconn As String
        If Trim(MemoEdit1.Text) <> "" Then
            stringconn = form1.connstring()
            ' "propath" must be replaced before "path" because "path" is part of "propath"; in the
            ' other order the "path" inside "propath" would be overwritten first and "propath"
            ' would never be found.
            stringconn = Replace(stringconn, "propath", form1.propath)
            stringconn = Replace(stringconn, "path", form1.pastaprojeto)
            Dim conn As Object = Nothing
            Dim reader As Object = Nothing
            Dim cmd As Object = Nothing
            Try

                Dim sql As String

                Dim row1 As DataRow = Nothing
                Dim resq As String
                Dim fmt_col As String
                sql = MemoEdit1.Text
                ' The user is prompted only while deta is blank, and the value is then kept for
                ' later runs. Single quotes are doubled, so an input of a'b becomes ='a''b' in the
                ' SQL.
                If InStr(sql, "#detalhes#") > 0 Then
                    If Trim(deta) = "" Then
                        deta = InputBox("Conteudo para Detalhes: ")
                    End If
                    sql = sql.Replace("#detalhes#", "='" & Replace(deta, "'", "''") & "'")
                End If
                conn = form1.oconexao(stringconn, "x", "", "")
                resq = form1.repc(form1.repq(Trim(sql)), "", Nothing, Nothing)


                cmd = form1.ocommand(resq, conn, "x", "", "", "")
                ' The command is late-bound through Object; for ADO.NET commands this timeout is
                ' in seconds.
                cmd.CommandTimeout = 5000
                cmd.Connection.Open()


                reader = cmd.ExecuteReader()
                Dim schemaTable As DataTable = reader.GetSchemaTable()
                ' The grid is rebuilt from scratch: rows and columns are cleared, then four
                ' columns are added in the order the row arrays below fill them.
                Me.GridView2.AutoGenerateColumns = False
                Me.GridView2.Rows.Clear()
                Me.GridView2.Columns.Clear()

                Me.GridView2.Columns.Add("campo", "Campo")
                Dim decimais As New DataGridViewComboBoxColumn()

                decimais.HeaderText = "Decimais"
                decimais.Name = "decimais"
                decimais.MaxDropDownItems = 6

                ' The empty first item lets a column carry no decimal choice.
                decimais.Items.Add([String].Empty)
                decimais.Items.Add("0")
                decimais.Items.Add("2")
                decimais.Items.Add("3")
                decimais.Items.Add("4")
                decimais.Items.Add("Original")
                decimais.Items.Add("Monetario")

                Me.GridView2.Columns.Add(decimais)
                ' This column reuses the name "campo" and differs from the first one only in its
                ' header.
                Me.GridView2.Columns.Add("campo", "Nome em tela")
                Me.GridView2.Columns.Add("tam", "Tamanho")

                For Each row1 In schemaTable.Rows
                    Try

                        ' acha_formato returns a ";"-separated string whose part 0 is skipped;
                        ' parts 1, 2 and 3 fill the Decimais, Nome em tela and Tamanho cells. For
                        ' example "x;2;Total;10" gives "2", "Total" and "10".
                        fmt_col = acha_formato(Trim(row1("ColumnName")), "")

                        Dim arrayToken As String() = Split(fmt_col, ";")
                        Dim fmt_col1 As String
                        Dim fmt_pr As String
                        Dim fmt_def As String

                        If Trim(fmt_col) <> "" Then
                            ' With fewer than three parts this indexing throws and the inner Catch
                            ' skips the column; a missing fourth part only leaves Tamanho empty.
                            fmt_col1 = arrayToken(1)
                            fmt_pr = arrayToken(2)
                            If UBound(arrayToken) > 2 Then
                                fmt_def = arrayToken(3)
                            Else
                                fmt_def = ""
                            End If
                        Else
                            fmt_col1 = ""
                            fmt_pr = ""
                            fmt_def = ""
                        End If

                        Dim row As String() = New String() {Trim(row1("ColumnName")), fmt_col1, fmt_pr, fmt_def}

                        Me.GridView2.Rows.Add(row)

                    Catch ex As Exception

                    End Try
                Next

            Catch ex As Exception

            Finally
                ' The reader is closed before its connection, each in its own Try so a failure
                ' closing one does not keep the other open.
                Try
                    If reader IsNot Nothing Then reader.Close()
                Catch ex As Exception

                End Try
                Try
                    If cmd IsNot Nothing AndAlso cmd.Connection IsNot Nothing Then cmd.Connection.Close()
                Catch ex As Exception

                End Try
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Reads three keys from the project's INI section and applies them to the four query editors.
    ''' When FontFromString returns Nothing the fonts stay as they are.
    ''' </summary>
    Sub qfonte()
        Dim font As Font = form1.FontFromString(INI.INIRead(form1.sPath, projeto, "query_fonte", "", False, False))
        If font IsNot Nothing Then
            TextBox1.Font = font
            textbox1d.Font = font
            textbox1e.Font = font
            MemoEdit1.Font = font
        End If
        Dim ffundo = INI.INIRead(form1.sPath, projeto, "query_fonte_fundo", "", False, False)
        If ffundo <> "" Then
            Try
                ' Colors are stored as a single ARGB integer, so -1 gives opaque white. A value
                ' CInt cannot convert throws on the first assignment, leaving all four backgrounds
                ' unchanged.
                TextBox1.BackColor = System.Drawing.Color.FromArgb(CInt(ffundo))
                textbox1d.BackColor = System.Drawing.Color.FromArgb(CInt(ffundo))
                textbox1e.BackColor = System.Drawing.Color.FromArgb(CInt(ffundo))
                MemoEdit1.BackColor = System.Drawing.Color.FromArgb(CInt(ffundo))
            Catch ex As Exception

            End Try
        End If
        ffundo = INI.INIRead(form1.sPath, projeto, "query_fonte_letras", "", False, False)
        If ffundo <> "" Then
            Try
                ' Same ARGB integer format as the background; a bad value leaves all four text
                ' colors unchanged.
                TextBox1.ForeColor = System.Drawing.Color.FromArgb(CInt(ffundo))
                textbox1d.ForeColor = System.Drawing.Color.FromArgb(CInt(ffundo))
                textbox1e.ForeColor = System.Drawing.Color.FromArgb(CInt(ffundo))
                MemoEdit1.ForeColor = System.Drawing.Color.FromArgb(CInt(ffundo))
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Maps English chart style names to Portuguese labels. Names kept in English and any unlisted
    ''' name return unchanged, so the caller always gets a usable string.
    ''' </summary>
    Function tradp(txt As String) As String
        Dim ret As String = txt

        Select Case txt
            Case "Apex"
                'this style in English language
            Case "Aspect" : ret = "Aspecto"
            Case "Black and White" : ret = "Preto e Branco"
            Case "Chameleon" : ret = "Camaleão"
            Case "Civic"
                'this style in English language
            Case "ConcourseCase"
                'this style in English language
            Case "Default" : ret = "Padrão"
            Case "Equity" : ret = "Equivalente"
            Case "Flow" : ret = "Fluxo"
            Case "Foundry"
                'this style in English language
            Case "Grayscale" : ret = "Cinza"
            Case "In a Fog" : ret = "No fogo"
            Case "Median"
                'this style in English language
            Case "Metro"
                'this style in English language
            Case "Module" : ret = "Modulo"
            Case "Nature Colors" : ret = "Natural"
            Case "Northern Lights"
                'this style in English language
            Case "Office"
                'this style in English language
            Case "Opulent"
                'this style in English language
            Case "Oriel"
                'this style in English language
            Case "Origin"
                'this style in English language
            Case "Paper" : ret = "Papel"
            Case "Pastel Kit"
                'this style in English language
            Case "Solstice"
                'this style in English language
            Case "Technic"
                'this style in English language
            Case "Terracota Pie"
                'this style in English language
            Case "The Mixed"
                'this style in English language
            Case "The Trees" : ret = "Arvores"
            Case "Trek"
                'this style in English language
            Case "Urban" : ret = "Urbano"
            Case "Verve"
                'this style in English language
            Case "Light" : ret = "Luzes"
            Case "Gray" : ret = "Cinza Claro"
            Case "Dark" : ret = "Escuro"
            Case "Dark Flat" : ret = "Escuro Flat"
        End Select
        Return ret
    End Function
    ''' <summary>
    ''' Reverse of tradp: every Portuguese label tradp produces is mapped back here, so
    ''' tradpe(tradp(name)) returns the original name for each listed style. Unknown text passes
    ''' through unchanged.
    ''' </summary>
    Function tradpe(txt As String) As String
        Dim ret As String = txt

        Select Case txt
            Case "Apex"
                'this style in English language
            Case "Aspecto" : ret = "Aspect"
            Case "Preto e Branco" : ret = "Black and White"
            Case "Camaleão" : ret = "Chameleon"
            Case "Civic"
                'this style in English language
            Case "ConcourseCase"
                'this style in English language
            Case "Padrão" : ret = "Default"
            Case "Equivalente" : ret = "Equity"
            Case "Fluxo" : ret = "Flow"
            Case "Foundry"
                'this style in English language
            Case "Cinza" : ret = "Grayscale"
            Case "No fogo" : ret = "In a Fog"
            Case "Median"
                'this style in English language
            Case "Metro"
                'this style in English language
            Case "Modulo" : ret = "Module"
            Case "Natural" : ret = "Nature Colors"
            Case "Northern Lights"
                'this style in English language
            Case "Office"
                'this style in English language
            Case "Opulent"
                'this style in English language
            Case "Oriel"
                'this style in English language
            Case "Origin"
                'this style in English language
            Case "Papel" : ret = "Paper"
            Case "Pastel Kit"
                'this style in English language
            Case "Solstice"
                'this style in English language
            Case "Technic"
                'this style in English language
            Case "Terracota Pie"
                'this style in English language
            Case "The Mixed"
                'this style in English language
            Case "Arvores" : ret = "The Trees"
            Case "Trek"
                'this style in English language
            Case "Urbano" : ret = "Urban"
            Case "Verve"
                'this style in English language
            Case "Luzes" : ret = "Light"
            Case "Cinza Claro" : ret = "Gray"
            Case "Escuro" : ret = "Dark"
            Case "Escuro Flat" : ret = "Dark Flat"
        End Select
        Return ret
    End Function

    ''' <summary>
    ''' Runs the same steps as TestarToolStripMenuItem1_Click but has no Handles clause of its own.
    ''' </summary>
    Private Sub TestarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.ChartControl1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.False
        Me.ChartControl1.CrosshairOptions.ShowCrosshairLabels = False
        Try
            Me.ChartControl1.SeriesTemplate.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.False
        Catch ex As Exception

        End Try
        salvar()
        testa_chart_new()

    End Sub


End Class
