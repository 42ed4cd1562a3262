' Turns toolbar and menu clicks into actions on the cube control that dcube1n(Me) returns. One
' string-keyed dispatcher, config, handles transposing, collapsing and expanding the drill levels,
' toggling percentage formula facts, sorting, printing and exporting. Exports go through
' ExportCube, which asks for a path with Save1, writes the file with the control's PDF or report
' call, and can then open the file with OpenDocument. Scenario paths are built from
' form1.caminhocubo, the INI "nomeinterno" entry for the section vgauge, and the scenario name
' with ".lt". abre loads the ".cub" data first and applies a layout afterwards, unless the
' scenario is "padrao". Several handlers set the shared vgauge to the control's name before
' calling code that reads it.
Imports DevExpress.Utils
Imports AxCCubeX4.AxContourCubeX
Imports CCubeX4

Imports DevExpress.XtraCharts


Partial Public Class Form_ccubex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one grid action chosen by the string key fun, all inside With on the cube control. A
    ''' key that no Case matches does nothing. Most toolbar and menu handlers below only forward a
    ''' key to this method.
    ''' </summary>
    Public Sub config(ByVal fun)
        With dcube1n(Me)

            Select Case fun
                Case "inverte"
                    inverteToolStripMenuItem.Checked = Not inverteToolStripMenuItem.Checked
                    ' Transposed follows the menu item's check state after the toggle, so the
                    ' check mark and the grid stay in step.
                    .Transposed = inverteToolStripMenuItem.Checked
                    'blq isso conforme o botao esta clicado ou nao
                    .Cube.RootAxis = IIf(.Transposed, IIf(inverteToolStripMenuItem.Checked, TxDimAxis.xda_vertical, TxDimAxis.xda_horizontal), IIf(inverteToolStripMenuItem.Checked, TxDimAxis.xda_horizontal, TxDimAxis.xda_vertical))
                Case "agrega"
                    ' Drill level 0 collapses each axis to its outermost level. The Dims.Count
                    ' guard leaves an axis with no dimensions untouched.
                    If .HAxis.Dims.Count > 0 Then .HAxis.DrillDownLevel = 0
                    If .VAxis.Dims.Count > 0 Then .VAxis.DrillDownLevel = 0
                Case "percentual"
                    ' The control stays inactive while facts are added, shown, hidden and disabled
                    ' below. It is reactivated once at the end of the loop.
                    .Active = False
                    ToolStripButton4.Checked = Not ToolStripButton4.Checked
                    For Each f As CCubeX4.ICubeFact In .Cube.Facts
                        ' Facts whose name starts with "Perc_" are the derived percentage facts,
                        ' so the loop skips them and works only on base facts. For example, the
                        ' base fact "Vendas" pairs with "Perc_Vendas".
                        If Mid(f.Name, 1, 5) <> "Perc_" Then
                            If ToolStripButton4.Checked Then
                                ' The formula divides the fact by its %Total. It is created only
                                ' the first time, and later toggles reuse the existing fact.
                                If Not .Cube.Facts.Exists("Perc_" & f.Name) Then
                                    Try
                                        .Cube.Facts.AddFormula("Perc_" & f.Name, f.Name & "/%Total(" & f.Name & ")").Active = True
                                    Catch ex As Exception
                                        ' If AddFormula throws, that base fact is skipped and left
                                        ' as it was.
                                        Continue For
                                    End Try
                                End If
                                If .Facts(f.Name).Visible Then
                                    ' visi collects the names of base facts that were visible
                                    ' before switching, each with a comma in front, e.g.
                                    ' ",Vendas,Qtd". Only these get their percentage twin shown.
                                    visi = visi & "," & .Facts(f.Name).Name
                                    .Facts("Perc_" & f.Name).Visible = True
                                    .Facts("Perc_" & f.Name).Caption = f.Caption
                                    .Facts("Perc_" & f.Name).Appearance.Format = "#####0.00%"
                                End If
                                ' The base fact is disabled whether or not it was visible, so only
                                ' percentage values take part while the toggle is on.
                                .Facts(f.Name).Enabled = False
                            Else
                                ' Splitting ",Vendas,Qtd" gives "", "Vendas", "Qtd". The leading
                                ' empty item matches no fact name.
                                Dim vt() As String = Split(visi, ",")
                                For i = 0 To UBound(vt)
                                    If vt(i) = .Facts(f.Name).Name Then
                                        .Facts(f.Name).Visible = True
                                    End If
                                Next
                                ' Switching off re-enables the base fact and disables and hides
                                ' its "Perc_" twin.
                                .Facts(f.Name).Enabled = True
                                .Facts("Perc_" & f.Name).Enabled = False
                                .Facts("Perc_" & f.Name).Visible = False
                            End If
                        End If
                    Next
                    .Active = True
                Case "expande"
                    ' Width - 1 is the deepest drill level. For example, an axis of width 3 goes
                    ' to level 2, which expands every level.
                    .HAxis.DrillDownLevel = .HAxis.Width - 1
                    .VAxis.DrillDownLevel = .VAxis.Width - 1
                Case "print"
                    .PrintCube(TxPrintReportFlags.xprf_Colored)
                Case "ordenarlinha"
                    OrdenarporLinhaToolStripMenuItem.Checked = Not OrdenarporLinhaToolStripMenuItem.Checked
                    ' tip is 0 here and 1 in the "ordenarcoluna" case. It is passed with the
                    ' current cell's Col and Row to SortGridByFact, and alone to
                    ' CancelFactSorting. The integers are stored in String variables and converted
                    ' implicitly.
                    Dim tip As String = 0
                    Dim ml As String = .CurrentCell.Col
                    Dim cl As String = .CurrentCell.Row
                    If OrdenarporLinhaToolStripMenuItem.Checked = True Then
                        .SortGridByFact(tip, ml, cl)
                    Else
                        ' Unchecking the menu item cancels that kind of sorting instead of sorting
                        ' again.
                        .CancelFactSorting(tip)
                    End If
                Case "ordenarcoluna"
                    OrdenarporColunaToolStripMenuItem.Checked = Not OrdenarporColunaToolStripMenuItem.Checked
                    Dim tip As String = 1
                    Dim ml As String = .CurrentCell.Col
                    Dim cl As String = .CurrentCell.Row
                    If OrdenarporColunaToolStripMenuItem.Checked = True Then
                        .SortGridByFact(tip, ml, cl)
                    Else
                        .CancelFactSorting(tip)
                    End If
                Case "html"
                    ' The "html" and "word" keys both use the HTML report type. Only the file
                    ' extension ("html" or "doc") differs.
                    ExportCube(.TitleSettings.Text, CCubeX4.TxOlapReportType.xolaprpt_HTML, "html")
                Case "word"
                    ExportCube(.TitleSettings.Text, CCubeX4.TxOlapReportType.xolaprpt_HTML, "doc")
                Case "pdf"
                    ' For "pdf", ExportCube takes its ExportToPDF branch, which never reads the
                    ' fileformat argument.
                    ExportCube(.TitleSettings.Text, "99", "pdf")
                Case "excel"
                    ExportCube(.TitleSettings.Text, CCubeX4.TxOlapReportType.xolaprpt_XLS, "xls")
                Case "csv"
                    ExportCube(.TitleSettings.Text, CCubeX4.TxOlapReportType.xolaprpt_CSV, "csv")
                Case "txt"
                    ExportCube(.TitleSettings.Text, CCubeX4.TxOlapReportType.xolaprpt_TXT, "txt")


            End Select

        End With
    End Sub
    ''' <summary>
    ''' One handler serves several buttons and menu items that all expand the grid.
    ''' </summary>
    Private Sub ExpandeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click, ToolStripButton23.Click, ExpandeToolStripMenuItem.Click, ToolStripButton55.Click, ToolStripMenuItem67.Click, ToolStripButton39.Click, ToolStripMenuItem89.Click
        config("expande")
    End Sub

    ''' <summary>
    ''' One handler serves every print button and menu item, which print in colour through config.
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton27.Click, ToolStripButton11.Click, ImprimirToolStripMenuItem.Click, ToolStripMenuItem69.Click, ToolStripButton59.Click, ToolStripButton43.Click

        config("print")
    End Sub
    ''' <summary>
    ''' Exports the grid to a file. filename first holds the suggested name (the grid title) and
    ''' then the chosen path. FileType sets the dialog filter and picks between the PDF call and
    ''' ReportToFile.
    ''' </summary>
    Private Sub ExportCube(ByVal filename As String, ByVal fileformat As CCubeX4.TxOlapReportType, ByVal FileType As String)
        Dim arquivo As String = ""
        ' arquivo is added to the error message only for "xls" exports.
        If FileType = "xls" Then arquivo = "Verifique se existe excel instalado."
        Try
            Save1.Title = "Selecione uma caminho"
            ' The save dialog starts in the "temp" folder under pastaprojeto.
            Save1.InitialDirectory = pastaprojeto & "\temp"
            ' For example, FileType "csv" gives the filter "(*.csv)|*.csv".
            Save1.Filter = "(*." & FileType & ")|*." & FileType
            Save1.AddExtension = True
            Save1.FileName = filename
            If Save1.ShowDialog = Windows.Forms.DialogResult.OK Then
                filename = Save1.FileName.ToString()
                ' If the dialog returns a blank name, the user is asked to type one.
                If Trim(filename) = "" Then
                    filename = InputBox("Nome do arquivo: ", "Nome para exportar")
                End If
                Dim nome As String = ""
                Dim dir As String = ""
                ' PDF uses the control's dedicated ExportToPDF call. Every other format goes
                ' through ReportToFile with the report-type enum.
                If FileType = "pdf" Then
                    dcube1n(Me).ExportToPDF(dir & filename)
                Else
                    dcube1n(Me).ReportToFile(dir & filename, nome, fileformat)
                End If

                ' ControlChars.Cr puts the question on a new line.
                If MsgBox("Exportado com sucesso no caminho: " + dir & filename & ControlChars.Cr & "Deseja abrir o arquivo agora?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The file is opened only after a successful write, and only if the user
                    ' answers Yes.
                    Call OpenDocument(dir + filename)
                End If
            End If
        Catch ex As Exception
            ' Any exception in the dialog or the export shows a message here and ends the method.
            ' Nothing is passed on to the caller.
            MessageBox.Show(ActiveForm, "Erro ao exportar: " & ex.Message & ": " & arquivo)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Starts a process whose StartInfo.FileName is the given path. If starting fails, a message
    ''' names the file and the error goes no further.
    ''' </summary>
    Public Sub OpenDocument(ByVal f_name As String)
        Try
            Dim proc As System.Diagnostics.Process = New System.Diagnostics.Process()
            proc.StartInfo.FileName = f_name
            proc.Start()
        Catch ex As Exception
            MsgBox("Erro, não foi possivel abrir documento: " & f_name)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Forwards to the "word" export. No Handles clause is attached here.
    ''' </summary>
    Private Sub WordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("word")
    End Sub

    Private Sub excelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("excel")
    End Sub


    ''' <summary>
    ''' Opens the scenario dialog. ToolStripButton4.Click is wired here, even though
    ''' config("percentual") flips that button's Checked state.
    ''' </summary>
    Private Sub SelecionarExcluirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem129.Click, ToolStripMenuItem72.Click, ToolStripButton52.Click, ToolStripButton36.Click, ToolStripButton4.Click, ToolStripMenuItem166.Click, ToolStripButton20.Click
        abrir_cenario()
    End Sub

    ''' <summary>
    ''' These buttons and menu items save the current scenario.
    ''' </summary>
    Private Sub NovoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem128.Click, ToolStripMenuItem71.Click, ToolStripButton50.Click, ToolStripButton34.Click, ToolStripButton2.Click, ToolStripMenuItem165.Click, ToolStripButton18.Click
        salvar_cenario()
    End Sub

    ''' <summary>
    ''' Despite the method's name, ToolStripButton4 is not among the handled controls. Every control
    ''' listed here toggles the percentage view.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click, ToolStripButton24.Click, ToolStripButton40.Click, ToolStripMenuItem68.Click, ToolStripButton56.Click, PercentualToolStripMenuItem.Click, ToolStripMenuItem97.Click
        config("percentual")
    End Sub

    ''' <summary>
    ''' Saves the grid layout as a ".lt" file for the current tab's scenario. It is refused when
    ''' lerbase is "S".
    ''' </summary>
    Public Sub salvar_cenario()
        If GlobalVariables.lerbase <> "S" Then
            ' The scenario name comes from form1.cenario for the current tab indices.
            Dim nome As String = My.Forms.form1.cenario(My.Forms.form1.tabpp(), My.Forms.form1.tabpi())
            ' A blank name becomes "padrao", and "padrao" is never saved, so the user gets a
            ' message and the method returns.
            If Trim(nome) = "" Then
                nome = "padrao"
            End If
            If nome = "padrao" Then
                MsgBox("Cenário Padrão não pode ser salvo..", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Trim(nome) <> "" Then
                ' vgauge must be the control's name before the INI read below, which uses it as
                ' the section.
                vgauge = dcube1n(Me).Name
                Dim tabn As String = "Tabpage" & Trim(CStr(My.Forms.form1.TabControl1.SelectedTabPageIndex + 1))
                Dim nomeinterno As String
                Dim caminho As String
                Try
                    Dim ntab As Integer = CInt(Trim(My.Forms.form1.acha_tabn(tabp.Text)))
                    If ntab > 0 Then
                        tabn = "Tabpage" & Trim(CStr(ntab))
                    End If
                Catch ex As Exception
                End Try
                ' Reads "nomeinterno" from the INI file at vpath, with "" as the default.
                nomeinterno = INI.INIRead(vpath, vgauge, "nomeinterno", "", False, False)
                ' For example, caminhocubo "C:\cubos", nomeinterno "vendas" and nome "mensal" give
                ' "C:\cubos\vendas\mensal.lt".
                caminho = My.Forms.form1.caminhocubo & "\" & nomeinterno & "\" & nome & ".lt"
                Try
                    ' If SaveLayout fails, the method shows the error and returns before the
                    ' success message and the status text update.
                    SaveLayout(caminho)
                Catch ex As Exception
                    MessageBox.Show(ActiveForm, "Erro ao salvar " & ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit Sub
                End Try
                MessageBox.Show(ActiveForm, "Cenário " & caminho & " salvo com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ' The status bar shows the scenario name and the time of saving.
                My.Forms.form1.statusfiltros.Text = "Cenário ativo: " & My.Forms.form1.cenario(My.Forms.form1.tabpp(), My.Forms.form1.tabpi()) & " salvo: " & Now
            End If
        Else
            MessageBox.Show("Não autorizado!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Shows form_cenarios for the current cube control, then saves and/or loads the chosen
    ''' scenario. It is refused when lerbase is "S".
    ''' </summary>
    Public Sub abrir_cenario()
        If GlobalVariables.lerbase <> "S" Then
            vgauge = dcube1n(Me).Name
            Dim fc As New form_cenarios(dcube1n(Me))
            fc.ShowDialog()
            ' An empty vcenarios after the dialog closes means nothing was chosen, so nothing
            ' changes.
            If fc.vcenarios <> "" Then
                ' Tag "salvar" asks for the current layout to be saved under the chosen name
                ' first. Tag is cleared so the request is not handled twice.
                If fc.Tag = "salvar" Then
                    fc.Tag = ""
                    Dim nomeinterno As String = INI.INIRead(vpath, dcube1n(Me).Name, "nomeinterno", "", False, False)
                    Dim caminho As String = My.Forms.form1.caminhocubo & "\" & nomeinterno & "\" & fc.vcenarios & ".lt"
                    SaveLayout(caminho)
                End If
                ' The chosen name is recorded as the tab's scenario before abre loads the cube and
                ' its layout. The filter display is refreshed last.
                My.Forms.form1.cenario(My.Forms.form1.tabpp(), My.Forms.form1.tabpi()) = fc.vcenarios
                abre(Nothing, fc.vcenarios)
                My.Forms.form1.mostra_filtro()
            End If
        Else
            MessageBox.Show("Não autorizado!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Loads the cube data and then the scenario layout into a Form_ccubex. When tp is Nothing, the
    ''' control named "form_ccubex" on form1's tab page at index tabpp() is used. The wait dialog is
    ''' closed in Finally on every path. Errors outside the load step are caught and ignored.
    ''' </summary>
    Public Sub abre(Optional ByVal tp As Form_ccubex = Nothing, Optional ByVal nome1 As String = "")
        Dim espera As New WaitDialogForm("", "Atualizando dados...")
        Dim nome As String = nome1
        Try
            If tp Is Nothing Then
                tp = CType(My.Forms.form1.TabControl1.TabPages(My.Forms.form1.tabpp()).Controls("form_ccubex"), Form)
            End If
            Dim cubo As AxCCubeX4.AxContourCubeX = tp.dcube1n(tp)
            vgauge = cubo.Name
            Dim nomeinterno As String = INI.INIRead(vpath, vgauge, "nomeinterno", "", False, False)
            Dim caminho As String = My.Forms.form1.caminhocubo & "\" & nomeinterno & "\" & nome & ".cub"
            ' The data path uses nomeinterno after form1.repq has processed it, as folder and file
            ' name: caminhocubo\nomeinterno\nomeinterno.cub.
            nomeinterno = My.Forms.form1.repq(INI.INIRead(vpath, vgauge, "nomeinterno", "", False, False))
            caminho = My.Forms.form1.caminhocubo & "\" & nomeinterno & "\" & nomeinterno & ".cub"
            ' Any command-line argument, split on "/", that contains "form1.caminhocubo=" (in any
            ' case) replaces the path with the text after it. For example,
            ' "/form1.caminhocubo=D:\x.cub" gives "D:\x.cub". When several arguments match, the
            ' last one wins.
            Dim args As Object = Split(Command(), "/")
            For i = 0 To UBound(args)
                If InStr(LCase(args(i)), "form1.caminhocubo=") > 0 Then
                    caminho = Mid(args(i), InStr(LCase(args(i)), "form1.caminhocubo=") + Len("form1.caminhocubo="))
                End If
            Next
            Try
                ' The control stays hidden while the source type is set to MicroCube before Load.
                ' It is activated and shown only after loading succeeds.
                cubo.Visible = False
                cubo.Cube.DataSourceType = TxCCubeDSType.xcdt_MicroCube
                cubo.Enabled = True
                cubo.Cube.Load(caminho)
                cubo.Active = True
                cubo.Cube.Active = True
                cubo.Visible = True
            Catch ex As Exception
                ' If loading fails, the method returns early. No layout is applied, afteropen is
                ' not called, and Finally still closes the wait dialog.
                MessageBox.Show(ActiveForm, "Erro ao abrir o cenário " & ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End Try
            ' "padrao", compared after trimming and in lower case, keeps the default layout. Any
            ' other name loads its ".lt" file from the folder named after the repq-processed
            ' nomeinterno.
            If Trim(LCase(nome)) <> "padrao" Then
                caminho = My.Forms.form1.caminhocubo & "\" & nomeinterno & "\" & nome & ".lt"
                LoadLayout(caminho, tp, cubo)
            End If
            ' afteropen runs only after a successful load, whether or not a layout was applied.
            My.Forms.form1.afteropen()
        Catch ex As Exception
        Finally
            espera.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to the row sort toggle.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("ordenarlinha")
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("ordenarcoluna")
    End Sub

    Private Sub HTMLToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("html")
    End Sub

    Private Sub WordToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("word")
    End Sub

    Private Sub PDFToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("pdf")
    End Sub

    Private Sub ExcelToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("excel")
    End Sub

    Private Sub CSVToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("csv")
    End Sub

    Private Sub TextoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("txt")
    End Sub

    ''' <summary>
    ''' Forwards to exportamanual rather than to config.
    ''' </summary>
    Private Sub ExcelmanuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        exportamanual()
    End Sub

    ''' <summary>
    ''' Opens the frelacao form as a modal dialog.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.frelacao.ShowDialog()
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("print")
    End Sub

    Private Sub ToolStripButton11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("print")
    End Sub

    Private Sub InverteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("inverte")
    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("inverte")
    End Sub

    Private Sub AgregaToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("agrega")
    End Sub

    Private Sub ExpandeToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("expande")
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("agrega")
    End Sub

    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("expande")
    End Sub

    Private Sub NovoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        salvar_cenario()
    End Sub

    Private Sub OrdenarPorLinhaToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("ordenarlinha")
    End Sub

    Private Sub OrdenarPorColunaToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("ordenarcoluna")
    End Sub

    Private Sub ToolStripButton7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("ordenarlinha")
    End Sub

    Private Sub ToolStripButton8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("ordenarcoluna")
    End Sub

    Private Sub CorrelaçãoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.frelacao.ShowDialog()
    End Sub

    Private Sub ToolStripButton10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.frelacao.ShowDialog()
    End Sub

    Private Sub WordToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("word")
    End Sub

    Private Sub HTMLToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("html")
    End Sub

    Private Sub WordToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("word")
    End Sub

    Private Sub PDFToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("pdf")
    End Sub

    Private Sub ExcelToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("excel")
    End Sub

    Private Sub CSVToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("csv")
    End Sub

    Private Sub TextoToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        config("txt")
    End Sub

    Private Sub ExcelmanuToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        exportamanual()
    End Sub

    Private Sub ToolStripButton5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        salvar_cenario()
    End Sub

    ''' <summary>
    ''' Calls form1.cria_cubo(0) for this control, with vgauge set first. Without "criacubo" in
    ''' commandline, the user must confirm first. With it, the call runs at once.
    ''' </summary>
    Private Sub SairToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If InStr(commandline, "criacubo") = 0 Then
            If MessageBox.Show(ActiveForm, "Atenção, esse procedimento poderá levar alguns minutos, deseja continuar?", projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                vgauge = dcube1n(Me).Name
                My.Forms.form1.cria_cubo(0)
            End If
        Else
            vgauge = dcube1n(Me).Name
            My.Forms.form1.cria_cubo(0)
        End If
    End Sub

    ''' <summary>
    ''' After a dimension is moved, the status bar marks the active scenario as not saved. The
    ''' dcube1a, dcube1b and dcube1c handlers below do the same.
    ''' </summary>
    Private Sub dcube1_AfterMoveDimension1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.form1.statusfiltros.Text = "Cenário ativo: " & My.Forms.form1.cenario(My.Forms.form1.tabpp(), My.Forms.form1.tabpi()) & " (não salvo!)"
    End Sub

    Private Sub dcube1a_AfterMoveDimension1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.form1.statusfiltros.Text = "Cenário ativo: " & My.Forms.form1.cenario(My.Forms.form1.tabpp(), My.Forms.form1.tabpi()) & " (não salvo!)"
    End Sub

    Private Sub dcube1b_AfterMoveDimension1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.form1.statusfiltros.Text = "Cenário ativo: " & My.Forms.form1.cenario(My.Forms.form1.tabpp(), My.Forms.form1.tabpi()) & " (não salvo!)"
    End Sub

    Private Sub dcube1c_AfterMoveDimension1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.form1.statusfiltros.Text = "Cenário ativo: " & My.Forms.form1.cenario(My.Forms.form1.tabpp(), My.Forms.form1.tabpi()) & " (não salvo!)"
    End Sub

    ''' <summary>
    ''' Double-clicking a dimension title opens the mfiltro dialog with that dimension's caption and
    ''' name. This happens only when the INI key "mfiltro" in section vgauge reads "True", and a
    ''' missing key defaults to "True".
    ''' </summary>
    Private Sub dcube1_OnDimTitleDblClick(ByVal sender As System.Object, ByVal e As AxCCubeX4.IContourGridEvents_OnDimTitleDblClickEvent)
        If Trim(INI.INIRead(vpath, vgauge, "mfiltro", "True", False, False)) = "True" Then
            My.Forms.mfiltro.Label2.Text = e.gridDim.Caption
            My.Forms.mfiltro.Label3.Text = e.gridDim.Name
            My.Forms.mfiltro.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same as the dcube1 handler. The INI section is the current vgauge, not the sender's name.
    ''' </summary>
    Private Sub dcube1a_OnDimTitleDblClick(ByVal sender As System.Object, ByVal e As AxCCubeX4.IContourGridEvents_OnDimTitleDblClickEvent)
        If Trim(INI.INIRead(vpath, vgauge, "mfiltro", "True", False, False)) = "True" Then
            My.Forms.mfiltro.Label2.Text = e.gridDim.Caption
            My.Forms.mfiltro.Label3.Text = e.gridDim.Name
            My.Forms.mfiltro.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same check and dialog for the dcube1b grid.
    ''' </summary>
    Private Sub dcube1b_OnDimTitleDblClick(ByVal sender As System.Object, ByVal e As AxCCubeX4.IContourGridEvents_OnDimTitleDblClickEvent)
        If Trim(INI.INIRead(vpath, vgauge, "mfiltro", "True", False, False)) = "True" Then
            My.Forms.mfiltro.Label2.Text = e.gridDim.Caption
            My.Forms.mfiltro.Label3.Text = e.gridDim.Name
            My.Forms.mfiltro.ShowDialog()
        End If
    End Sub
End Class
