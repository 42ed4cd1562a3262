' Routes this form's menu, toolbar and grid events to shared helpers. Formatting items call apar
' or afonte with a key, export items call config with a format name or exportamanual, and chart
' and filter buttons open fchart1 or ffiltro for the grid returned by dcube1n. Those buttons first
' set the shared vgauge to that grid's name, and the dimension-title double-click handlers use
' vgauge as the INI section for the mfiltro switch. exportamanual drives Excel through late-bound
' COM to lay out the active cube's axes and visible facts cell by cell, then saves the file, quits
' Excel and offers to open the result.
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports CCubeX4
Partial Public Class Form_ccubex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves four menu items, so the same background-colour action runs from each menu
    ''' copy; only the second argument of apar differs between this handler and the next.
    ''' </summary>
    Private Sub FiltroValoresToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem192.Click, ToolStripMenuItem153.Click, ToolStripMenuItem98.Click, ToolStripMenuItem43.Click
        apar("corfundo", "filtrovalores")
    End Sub

    Private Sub FiltroConteúdoToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem193.Click, ToolStripMenuItem154.Click, ToolStripMenuItem99.Click, ToolStripMenuItem44.Click
        apar("corfundo", "filtroconteudo")
    End Sub

    ''' <summary>
    ''' Like the other afonte handlers, this one is shared by four menu items and differs from its
    ''' siblings only in the key string it passes.
    ''' </summary>
    Private Sub TituloListaDeValoresToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem203.Click, ToolStripMenuItem196.Click, ToolStripMenuItem102.Click, ToolStripMenuItem47.Click
        afonte("head")
    End Sub

    Private Sub FiltroDeConteudoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem204.Click, ToolStripMenuItem197.Click, ToolStripMenuItem113.Click, ToolStripMenuItem48.Click
        afonte("filtro")
    End Sub

    Private Sub DimensõesAtivasToolStripMenuItem2_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem205.Click, ToolStripMenuItem198.Click, ToolStripMenuItem114.Click, ToolStripMenuItem49.Click
        afonte("dimativas")
    End Sub

    Private Sub DimensõesInativasToolStripMenuItem2_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem206.Click, ToolStripMenuItem199.Click, ToolStripMenuItem115.Click, ToolStripMenuItem50.Click
        afonte("diminativas")
    End Sub

    ''' <summary>
    ''' Rebuilds the status text on form1 from cenario, fed by tabpp and tabpi, each time a
    ''' different tab page is selected.
    ''' </summary>
    Private Sub TabControl1_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles TabControl1.SelectedPageChanged
        form1.statusfiltros.Text = "Cenário ativo: " + form1.cenario(form1.tabpp(), form1.tabpi())
    End Sub

    Private Sub dcube1_OnDimTitleDblClick1(sender As Object, e As AxCCubeX4.IContourGridEvents_OnDimTitleDblClickEvent) Handles dcube1.OnDimTitleDblClick
        ' The dialog opens only when the trimmed INI value is exactly "True"; a missing key falls
        ' back to "True". vgauge is the section, so the setting is read per grid.
        If Trim(INI.INIRead(vpath, vgauge, "mfiltro", "True", False, False)) = "True" Then
            ' Passes both the caption and the internal name of the clicked dimension into the
            ' modal filter dialog before showing it.
            mfiltro.Label2.Text = e.gridDim.Caption
            mfiltro.Label3.Text = e.gridDim.Name
            mfiltro.ShowDialog()
        End If
    End Sub

    Private Sub dcube1a_OnDimTitleDblClick1(sender As Object, e As AxCCubeX4.IContourGridEvents_OnDimTitleDblClickEvent)
        If Trim(INI.INIRead(vpath, vgauge, "mfiltro", "True", False, False)) = "True" Then
            mfiltro.Label2.Text = e.gridDim.Caption
            mfiltro.Label3.Text = e.gridDim.Name
            mfiltro.ShowDialog()
        End If
    End Sub

    Private Sub dcube1b_OnDimTitleDblClick1(sender As Object, e As AxCCubeX4.IContourGridEvents_OnDimTitleDblClickEvent) Handles dcube1b.OnDimTitleDblClick
        If Trim(INI.INIRead(vpath, vgauge, "mfiltro", "True", False, False)) = "True" Then
            mfiltro.Label2.Text = e.gridDim.Caption
            mfiltro.Label3.Text = e.gridDim.Name
            mfiltro.ShowDialog()
        End If
    End Sub

    Private Sub dcube1c_OnDimTitleDblClick1(sender As Object, e As AxCCubeX4.IContourGridEvents_OnDimTitleDblClickEvent) Handles dcube1c.OnDimTitleDblClick
        If Trim(INI.INIRead(vpath, vgauge, "mfiltro", "True", False, False)) = "True" Then
            mfiltro.Label2.Text = e.gridDim.Caption
            mfiltro.Label3.Text = e.gridDim.Name
            mfiltro.ShowDialog()
        End If
    End Sub


    Private Sub ToolStripButton65_Click(sender As Object, e As EventArgs) Handles ToolStripButton65.Click
        ' vgauge is assigned before the chart form is created, so the shared value names the grid
        ' that dcube1n returns for this form.
        vgauge = dcube1n(Me).Name
        Dim f As New fchart1
        f.bion = False
        f.Show()
    End Sub

    Private Sub GráficoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        Dim f As New fchart1
        f.bion = False
        f.Show()
    End Sub

    Private Sub FiltroERankingValoresToolStripMenuItem_Click(sender As Object, e As EventArgs)
        vgauge = dcube1n(Me).Name
        ' The filter dialog receives the grid itself and the caption of the selected tab page, and
        ' it is shown modally.
        Dim sFrm As New ffiltro(dcube1n(Me), TabControl1.TabPages(TabControl1.SelectedTabPageIndex).Text)
        sFrm.ShowDialog()
    End Sub

    Private Sub ToolStripButton66_Click(sender As Object, e As EventArgs) Handles ToolStripButton66.Click
        vgauge = dcube1n(Me).Name
        Dim sFrm As New ffiltro(dcube1n(Me), TabControl1.TabPages(TabControl1.SelectedTabPageIndex).Text)
        sFrm.ShowDialog()
    End Sub

    Private Sub ToolStripButton67_Click(sender As Object, e As EventArgs) Handles ToolStripButton67.Click
        vgauge = dcube1n(Me).Name
        Dim f As New fchart1
        f.bion = False
        f.Show()
    End Sub

    Private Sub ToolStripButton68_Click(sender As Object, e As EventArgs) Handles ToolStripButton68.Click
        vgauge = dcube1n(Me).Name
        Dim sFrm As New ffiltro(dcube1n(Me), TabControl1.TabPages(TabControl1.SelectedTabPageIndex).Text)
        sFrm.ShowDialog()
    End Sub

    Private Sub ToolStripButton69_Click(sender As Object, e As EventArgs) Handles ToolStripButton69.Click
        vgauge = dcube1n(Me).Name
        Dim f As New fchart1
        f.bion = False
        f.Show()
    End Sub

    Private Sub ToolStripButton70_Click(sender As Object, e As EventArgs) Handles ToolStripButton70.Click
        vgauge = dcube1n(Me).Name
        Dim sFrm As New ffiltro(dcube1n(Me), TabControl1.TabPages(TabControl1.SelectedTabPageIndex).Text)
        sFrm.ShowDialog()
    End Sub

    Private Sub ToolStripButton72_Click(sender As Object, e As EventArgs) Handles ToolStripButton72.Click
        vgauge = dcube1n(Me).Name
        Dim f As New fchart1
        f.bion = False
        f.Show()
    End Sub

    Private Sub ToolStripButton71_Click(sender As Object, e As EventArgs) Handles ToolStripButton71.Click
        vgauge = dcube1n(Me).Name
        Dim sFrm As New ffiltro(dcube1n(Me), TabControl1.TabPages(TabControl1.SelectedTabPageIndex).Text)
        sFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The export menu items differ only in the format key passed to config; the manual Excel
    ''' layout uses exportamanual instead.
    ''' </summary>
    Private Sub ToolStripMenuItem122_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem122.Click
        config("excel")

    End Sub
    Private Sub ToolStripMenuItem119_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem119.Click
        config("html")

    End Sub
    Private Sub ToolStripMenuItem120_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem120.Click
        config("word")

    End Sub

    Private Sub ToolStripMenuItem121_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem121.Click
        config("pdf")
    End Sub

    Private Sub ToolStripMenuItem123_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem123.Click
        exportamanual()
    End Sub
    Sub exportamanual()

        ' The wait dialog stays up while the worksheet is filled and closes before the save dialog
        ' appears.
        Dim l As New WaitDialogForm("", "Exportando...")
        Dim a, x, col As Integer
        a = 1
        Dim wbook As Object = CreateObject("Excel.Application")
        Dim wsheet As Object = wbook.Workbooks.Add
        Dim frm As New Form_ccubex
        ' The grid is taken from the form instance found in the tabp container under the name
        ' "form_ccubex", not from Me.
        frm = tabp.Controls("form_ccubex")
        Dim db1 As AxCCubeX4.AxContourCubeX = frm.dcube1n(frm)
        Dim hoff, voff As Integer
        ' hoff and voff trim a total section from the end of each axis. When the axis's first
        ' dimension has totals the offset is 2, otherwise 1. Example: VAxis.Length 5 with totals
        ' gives vaxislen 3, so rows 0..3 are exported and the last section is skipped; without
        ' totals it gives 4, so all five sections are exported.
        If db1.HAxis.Dims.Count > 0 Then
            If db1.HAxis.Dims(0).NoTotals Then hoff = 1 Else hoff = 2
        Else
            hoff = 1
        End If

        If db1.VAxis.Dims.Count > 0 Then
            If db1.VAxis.Dims(0).NoTotals Then voff = 1 Else voff = 2
        Else
            voff = 1
        End If


        Dim vaxislen, haxislen As Integer
        vaxislen = db1.VAxis.Length - voff
        haxislen = db1.HAxis.Length - hoff
        Dim colt As Integer

        Dim dimv As String = ""
        colt = 2
        ' Row 1, from column 2 onward, gets one caption per vertical dimension. These header
        ' columns line up with the row values written below.
        For x = 0 To db1.VAxis.Dims.Count - 1
            If dimv <> "" Then dimv = dimv & ","
            wbook.Application.Cells(1, colt).Value = db1.VAxis.Dims(x).Caption
            colt = colt + 1
        Next
        ' col is the worksheet row for the next data line. It starts at 3 because rows 1 and 2
        ' hold the headers.
        col = 3

        colt = 3 + db1.VAxis.Dims.Count - 1
        Dim col2 As Integer
        For x = 0 To vaxislen
            ' Each data row restarts at the first fact column, 2 plus the number of vertical
            ' dimensions. Example: with two vertical dimensions their values fill columns 2 and 3,
            ' and facts begin at column 4.
            col2 = 3 + db1.VAxis.Dims.Count - 1
            Dim y As Integer
            For y = 0 To haxislen
                ' Headers are written only during the first data row: the horizontal dimension
                ' names go in cell A1, and each horizontal section's fact captions and section
                ' label go in rows 1 and 2.
                If x = 0 Then
                    Dim dim1 As String = ""

                    For x1 = 0 To db1.HAxis.Dims.Count - 1
                        If dim1 <> "" Then dim1 = dim1 & "/"
                        dim1 = dim1 & db1.HAxis.Dims(x1).Name
                    Next

                    wbook.Application.Cells(1, 1) = dim1

                    colt = col2
                    ' col2 advances across horizontal sections, so each section gets its own block
                    ' of fact columns, one per visible fact, with the captions repeated above each
                    ' block.
                    For Each vitem As IGridFact In db1.VisibleFacts
                        wbook.Application.Cells(1, colt) = vitem.Caption
                        colt = colt + 1
                    Next

                    If db1.HAxis.Dims.Count > 0 Then
                        Dim dp As IContourDatapoint
                        dp = db1.HAxis.GetSection(y).Datapoint
                        Dim val As String = ""
                        ' A section's label joins its dimension values with "/". Values that parse
                        ' as dates are cut to their first 10 characters, and the cell is set to
                        ' text format so Excel keeps the string as written.
                        For cc = 0 To dp.Cardinality - 1
                            If val <> "" Then val = val & "/"
                            Dim valor As String = db1.HAxis.GetSection(y).GetValue(cc).ToString
                            If IsDate(valor) Then
                                valor = Mid(valor, 1, 10)
                            End If
                            val = val & valor
                        Next
                        wbook.Application.Cells(2, col2).NumberFormat = "@"
                        wbook.Application.Cells(2, col2).Value = val
                    Else
                        ' With no horizontal dimensions there is no row-2 label, so the data start
                        ' moves up one row.
                        col = col - 1
                    End If
                End If
                '== eixo principal ===========
                If db1.VAxis.Dims.Count > 0 Then
                    Dim dp As IContourDatapoint
                    ' The vertical section's values go in columns 2 onward of the current row as
                    ' text, with dates trimmed the same way.
                    dp = db1.VAxis.GetSection(x).Datapoint
                    colt = 2
                    For hh = 0 To dp.Cardinality - 1
                        Dim valor As String = db1.VAxis.GetSection(x).GetValue(hh).ToString
                        If IsDate(valor) Then
                            valor = Mid(valor, 1, 10)
                        End If
                        wbook.Application.Cells(col, colt).NumberFormat = "@"
                        wbook.Application.Cells(col, colt) = valor
                        colt = colt + 1
                    Next
                End If
                'Measure
                For Each vitem As IGridFact In db1.VisibleFacts
                    Dim celval As Double
                    ' The cell for horizontal section y and vertical section x is read as display
                    ' text, converted by pegaval and then CDbl, and written as a number with two
                    ' decimals. Example: with two vertical dimensions and three facts, section y=1
                    ' fills columns 7 to 9.
                    celval = CDbl(pegaval(db1.GetViewCell(y, x).DisplayText(vitem)))
                    wbook.Application.Cells(col, col2).Value = celval
                    wbook.Application.Cells(col, col2).NumberFormat = "0.00"
                    col2 = col2 + a
                Next

            Next
            ' Moves to the next worksheet row once every horizontal section of the vertical
            ' section has been written.
            col = col + 1
        Next

        l.Close()

        Dim saveg As New SaveFileDialog
        saveg.Filter = "Arquivos xls|*.xls"
        If saveg.ShowDialog = DialogResult.OK Then
            Dim arquivo As String
            arquivo = saveg.FileName
            ' ".xls" is appended only when the chosen name contains no dot at all.
            If InStr(arquivo, ".") = 0 Then arquivo = arquivo & ".xls"

            Try
                ' A failed save shows the error, closes Excel and ends the export without the success prompt.
                wsheet.SaveAs(arquivo)
            Catch ex As Exception
                wbook.Application.DisplayAlerts = False
                wbook.Quit()
                MessageBox.Show(ActiveForm, ex.Message, projeto)
                Exit Sub
            End Try
            ' With alerts off, closing the window without saving and quitting Excel raise no
            ' prompt, because the file has already been written by SaveAs.
            wbook.Application.DisplayAlerts = False
            wbook.IgnoreRemoteRequests = True
            wbook.ActiveWindow.Close(False)
            wbook.Quit()
            ' The success message and question are built from acha_idioma lookups around the saved
            ' path; answering Yes starts a process on the saved file.
            If MessageBox.Show(ActiveForm, acha_idioma("Exportado com sucesso em: ", Nothing, 0) & arquivo & acha_idioma(", deseja abrir agora?", Nothing, 0), projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim myProcess As New Process()
                myProcess.StartInfo.FileName = arquivo
                myProcess.Start()
            End If
        Else
            ' When the save dialog is cancelled, Excel is quit with alerts off so the unsaved
            ' workbook does not prompt.
            wbook.Application.DisplayAlerts = False
            wbook.Quit()
        End If
        wsheet = Nothing
        wbook = Nothing

    End Sub
    Private Sub ToolStripMenuItem124_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem124.Click
        config("csv")

    End Sub

    Private Sub ToolStripMenuItem125_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem125.Click
        config("txt")

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        config("html")
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        config("word")
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        config("pdf")
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        config("excel")
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        exportamanual()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        config("csv")
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        config("txt")
    End Sub

    Private Sub ToolStripMenuItem54_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem54.Click
        config("html")

    End Sub

    Private Sub ToolStripMenuItem55_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem55.Click
        config("word")
    End Sub

    Private Sub ToolStripMenuItem56_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem56.Click
        config("pdf")

    End Sub

    Private Sub ToolStripMenuItem57_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem57.Click
        config("excel")
    End Sub

    Private Sub ToolStripMenuItem58_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem58.Click
        exportamanual()
    End Sub

    Private Sub ToolStripMenuItem59_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem59.Click
        config("csv")
    End Sub

    Private Sub ToolStripMenuItem110_Click_1(sender As Object, e As EventArgs)
        exportamanual()
    End Sub

    ''' <summary>
    ''' Each time the main grid reports a filter change, form1's filter display is refreshed through
    ''' mostra_filtro.
    ''' </summary>
    Private Sub dcube1_OnFiltered1(sender As Object, e As EventArgs) Handles dcube1.OnFiltered
        form1.mostra_filtro()
    End Sub

End Class
