' Builds and opens an HTML performance report from the project's text logs, and handles the main
' form's menu commands, tile-mode visibility and tab-page teardown. performance reads two log
' files in turn, turns marker lines into durations in seconds and writes them as table rows. When
' tp is 1 it also adds a row for each component of each tab. The menu handlers open dialogs,
' several only when modo is "desenv", while es_exportar and tileMode set menu item visibility from
' configuration and mode. ClearTabPage disposes a tab page's controls and then the page itself,
' with emcarga set while it runs.
Imports CCubeX4Lib
Imports System.IO
Imports System.Threading
Imports Devart.Data.Universal
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab

Imports DevExpress.Utils.Frames
Imports DevExpress.XtraNavBar
Imports System.Text
Imports System.Drawing


Partial Public Class form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' With tp = 1 the report adds per-component rows; any other value gives only the summary rows.
    ''' The report path is relative to the working directory and is overwritten on each run because
    ''' it is opened with FileMode.Create.
    ''' </summary>
    Sub performance(tp As Integer)
        Dim ms As New MemoryStream()
        Dim sarq As String = INI.INIRead(spath, projeto, "logo2", "", False, False)
        Dim base64String As String
        ' logo1 is used only when logo2 is empty or blank.
        If Trim(sarq) = "" Then
            sarq = INI.INIRead(spath, projeto, "logo1", "", False, False)
        End If
        base64String = ""
        Dim fsramarq As FileStream = New FileStream(".\temp\log_" & projeto & ".html", FileMode.Create, FileAccess.Write)
        Dim stowriter As StreamWriter = New StreamWriter(fsramarq, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        Try

        ' If the logo file does not exist, base64String stays empty and the img tag is still
        ' written with an empty data URI.
        If System.IO.File.Exists(sarq) Then
            ' Loading the image into a Bitmap and saving it as JPEG turns any format Bitmap can
            ' read into JPEG bytes, which matches the image/jpeg data URI. Using releases the
            ' source file.
            Using imageDrawing As Bitmap = New Bitmap(sarq)
                imageDrawing.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            Dim imageBytes As Byte() = ms.ToArray()

            base64String = Convert.ToBase64String(imageBytes)

            stowriter.BaseStream.Seek(0, SeekOrigin.End)
        End If
        stowriter.WriteLine("<html>")
        stowriter.WriteLine("<table><tr><td width=50%>")
        stowriter.WriteLine("<img src='data:image/jpeg;base64," & base64String & "'/></html>")
        stowriter.WriteLine("</td><td><table><tr><th><font size='6'>Análise de Performance</font></th></tr><tr><th>Projeto: " & projeto & "</td></th></table></td></tr>")
        ' qtdtot sums the opening time and each tab's time from both logs. Sub-step and component
        ' rows are not added to it.
        Dim qtdtot As Long = 0
        ' Pass 0 reads the initial-load log and pass 1 the regular log. The tab loop runs in both
        ' passes, so a tab found in both logs gets two rows and is counted twice in the total.
        For tpi As Integer = 0 To 1
            Dim log As Object
            If tpi = 0 Then
                log = System.IO.File.ReadAllLines(pastaprojeto & "\log\loginicial_" & projeto & ".txt")
            End If
            If tpi = 1 Then
                log = System.IO.File.ReadAllLines(pastaprojeto & "\log\log_" & projeto & ".txt")
            End If
            Dim dat1 As String = acha_log1(log, "Inicio atualizacao", "")
            Dim dat2 As String = acha_log1(log, "Fim atualizacao", "")
            Dim qtd As Long
            ' Opening rows come only from the initial log. The sub-step values are returned by
            ' acha_log1 with "x" as its third argument and are turned into seconds with CLng, not
            ' by a date difference.
            If tpi = 0 And Not IsNothing(dat1) Then
                qtd = DateDiff(DateInterval.Second, CDate(dat1), CDate(dat2))
                stowriter.WriteLine("<tr></tr><tr><table border=1 width=70%>")
                stowriter.WriteLine("<tr><th>Projeto</th>")
                stowriter.WriteLine("<th>Etapa</th><th>Tempo em Segundos</th><th>Performance</th></tr>")
                stowriter.WriteLine("<tr><td>Abertura</td>")
                stowriter.WriteLine("<td></td><td align=right>" & CStr(qtd) & "</td><td align=right>" & sit(qtd) & "</td></tr>")
                qtdtot = qtdtot + qtd
                qtd = CLng(acha_log1(log, "carrega tabpages", "x"))
                stowriter.WriteLine("<tr><td></td>")
                stowriter.WriteLine("<td>Estrutura de abas</td><td align=right>" & CStr(qtd) & "</td><td align=right>" & sit(qtd) & "</td></tr>")
                qtd = CLng(acha_log1(log, "carrega periodo", "x"))
                stowriter.WriteLine("<tr><td></td>")
                stowriter.WriteLine("<td>Query período</td><td align=right>" & CStr(qtd) & "</td><td align=right>" & sit(qtd) & "</td></tr>")
                qtd = CLng(acha_log1(log, "query inicial", "x"))
                stowriter.WriteLine("<tr><td></td>")
                stowriter.WriteLine("<td>Query inicial</td><td align=right>" & CStr(qtd) & "</td><td align=right>" & sit(qtd) & "</td></tr>")
                qtd = CLng(acha_log1(log, "carrega filtros", "x"))
                stowriter.WriteLine("<tr><td></td>")
                stowriter.WriteLine("<td>Filtros</td><td align=right>" & CStr(qtd) & "</td><td align=right>" & sit(qtd) & "</td></tr>")
            End If
            ' Tab names come from vnometab indices 0 to 99. Empty names are skipped, and a tab
            ' with no "carrega SQL aba" marker in this log gets no row.
            For itab As Integer = 1 To 100
                Dim vtab As String = vnometab(itab - 1)
                If vtab <> "" Then
                    Dim x As Object = acha_log1(log, "carrega SQL aba " & vtab, "")
                    If x <> "" Then
                        dat1 = CStr(x)
                        dat2 = acha_log1(log, "Fim atualizacao aba " & vtab, "")
                        qtd = DateDiff(DateInterval.Second, CDate(dat1), CDate(dat2))
                        qtdtot = qtdtot + qtd
                        stowriter.WriteLine("<tr><td>Aba " & vtab & "</td>")
                        stowriter.WriteLine("<td></td><td align=right>" & CStr(qtd) & "</td><td align=right>" & sit(qtd) & "</td></tr>")
                        ' The detailed scan starts at index 1, so the first log line is never
                        ' examined. Markers are compared in lower case on both sides. e is True
                        ' between the tab's start marker and its end marker, and only lines inside
                        ' that window become component rows.
                        If tp = 1 Then
                            Dim e As Boolean = False
                            For i As Integer = 1 To log.length - 1
                                If InStr(LCase(log(i)), "carrega sql aba " & LCase(vtab)) > 0 Then
                                    ' The Inicio row measures from the tab start (dat1) to the
                                    ' timestamp of the line after the start marker, unless that
                                    ' line is already the end marker.
                                    If i < log.length - 1 AndAlso InStr(LCase(log(i + 1)), "fim atualizacao aba " & LCase(vtab)) = 0 Then
                                        dat2 = Mid(CStr(log(i + 1)), 1, 19)
                                        qtd = DateDiff(DateInterval.Second, CDate(dat1), CDate(dat2))
                                        stowriter.WriteLine("<tr><td></td>")
                                        stowriter.WriteLine("<td>Inicio</td><td align=right>" & CStr(qtd) & "</td><td align=right>" & sit(qtd) & "</td></tr>")
                                    End If
                                    e = True
                                Else
                                    If InStr(LCase(log(i)), "fim atualizacao aba " & LCase(vtab)) > 0 Then
                                        e = False
                                    Else
                                        If e Then
                                            ' Each line is expected to hold a 19-character
                                            ' timestamp at the start and script text from
                                            ' character 27. The component name is the text before
                                            ' the first space.
                                            dat1 = Mid(CStr(log(i)), 1, 19)
                                            Dim xscript As String = Mid(CStr(log(i)), 27)
                                            Dim pb As Integer = InStr(xscript, " ")
                                            Dim qtdant As Long = 0
                                            ' If the next line starts with the same component
                                            ' name, compared over the same length, the two lines
                                            ' count as one component. The gap between them is kept
                                            ' in qtdant, and i advances so the paired line is not
                                            ' reported again. For example, if the pair is 4 s
                                            ' apart and the following line comes 6 s after the
                                            ' second, the row shows 10.
                                            If pb > 0 AndAlso i < log.length - 1 Then
                                                Dim script As String = Mid(CStr(log(i + 1)), 27)
                                                If Trim(Mid(xscript, 1, pb - 1)) = Trim(Mid(script, 1, pb - 1)) Then
                                                    dat2 = Mid(CStr(log(i + 1)), 1, 19)
                                                    qtd = DateDiff(DateInterval.Second, CDate(dat1), CDate(dat2))
                                                    qtdant = qtd
                                                    i = i + 1
                                                    dat1 = Mid(CStr(log(i)), 1, 19)

                                                End If
                                            End If
                                            ' Guard so that log(i + 1) exists, and log(i + 2) when it is needed.
                                            If i < log.length - 1 AndAlso (i < log.length - 2 OrElse Trim(Mid(CStr(log(i + 1)), 1, 19)) <> "") Then
                                                dat2 = Mid(CStr(log(i + 1)), 1, 19)
                                                ' A next line with a blank timestamp is a
                                                ' continuation line, so the end time is taken from
                                                ' the line after it.
                                                If Trim(Mid(CStr(log(i + 1)), 1, 19)) = "" Then
                                                    dat2 = Mid(CStr(log(i + 2)), 1, 19)
                                                End If
                                                qtd = DateDiff(DateInterval.Second, CDate(dat1), CDate(dat2)) + qtdant
                                                stowriter.WriteLine("<tr><td></td>")
                                                stowriter.WriteLine("<td>Componente: " & Trim(Mid(xscript, 1, pb - 1)) & "</td><td align=right>" & CStr(qtd) & "</td><td align=right>" & sit(qtd) & "</td></tr>")
                                            End If

                                        End If
                                    End If
                                End If
                            Next

                        End If

                    End If
                End If
            Next
        Next
        stowriter.WriteLine("<tr><td>Total Projeto</td>")
        stowriter.WriteLine("<td></td><td align=right>" & CStr(qtdtot) & "</td><td align=right>" & sit(qtdtot) & "</td></tr>")

        stowriter.WriteLine("</table></tr></table>")
        Finally
            ' Closing the writer also closes the FileStream, so the file is flushed and released
            ' before the process below opens it.
            stowriter.Close()
        End Try
        ' The report is shown by starting a process with the HTML file path as FileName, so
        ' whatever program handles that file type opens it.
        Dim proc As System.Diagnostics.Process = New System.Diagnostics.Process()
        proc.StartInfo.FileName = ".\temp\log_" & projeto & ".html"
        proc.Start()
    End Sub


    Private Sub DetalhadoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' tp = 1 requests the detailed report with component rows.
        performance(1)
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        Close()

    End Sub

    Private Sub TabelaDinâmicaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        form_dtabela.ShowDialog()
    End Sub


    Public Sub es_exportar()
        ' Only the exact trimmed text "True" hides the export and print items. Any other value
        ' leaves their visibility as it is; nothing here shows them again.
        Dim x As String = Trim(INI.INIRead(pconfig(), projeto, "exportar", "", False, False))
        If x = "True" Then
            ExportarTelaToolStripMenuItem.Visible = False
            ToolStripMenuItem3.Visible = False
            PreviewImpressãoToolStripMenuItem.Visible = False
        End If
    End Sub

    Private Sub ConfigurarToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Both timers are stopped before the modal dialog so neither can fire during
        ' configuration. le_timer is called afterwards in every mode.
        Timer1.Enabled = False
        Timer2.Enabled = False
        If modo = "desenv" Then
            Dim config As project = New project()
            config.ShowDialog()
        End If
        le_timer()
    End Sub

    Private Sub FiltrosAdicionaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltrosAdicionaisToolStripMenuItem.Click
        ' The label is set in any mode, but the dialog opens only in "desenv".
        Form4f.Label2.Text = projeto
        If modo = "desenv" Then
            Form4f.ShowDialog()
        End If
    End Sub

    Private Sub LicenciamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenciamentoToolStripMenuItem.Click
        If modo = "desenv" Then
            form_licenciamento.ShowDialog()
        End If
    End Sub

    Private Sub AlternarProjetosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlternarProjetosToolStripMenuItem.Click
        form_seletor.ShowDialog()
    End Sub

    ' fusuarios stands in quavinoapp and quavinocubo, not in FenraVel, which builds form1 too.
    Private Sub UsuáriosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UsuáriosToolStripMenuItem1.Click
        ' The form is chosen by its name through mostraform.
        mostraform("fusuarios")
    End Sub

    Private Sub EditorDeQuerysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditorDeQuerysToolStripMenuItem.Click
        Form16_qbuilder.ShowDialog()
    End Sub

    Private Sub tileMode(ok As Boolean)
        ' ok = True hides these four controls whatever the mode.
        bi.Visible = Not (ok)
        button.Visible = Not (ok)
        lookup.Visible = Not (ok)
        dropdown.Visible = Not (ok)

        ' Forcing ok to False here means the mode check affects only the menu items below. The
        ' edit-title and delete-tile items show only when ok was True and modo is "desenv".
        If modo <> "desenv" Then
            ok = False
        End If
        EditarTítuloDaCélulaToolStripMenuItem.Visible = ok
        EditarTítuloDaCélulaToolStripMenuItem1.Visible = ok
        EditarTítuloDaCélulaToolStripMenuItem2.Visible = ok
        EditarTítuloDaCélulaToolStripMenuItem3.Visible = ok
        EditarTítuloDaCélulaToolStripMenuItem4.Visible = ok
        EditarTítuloDaCélulaToolStripMenuItem6.Visible = ok
        EditarTítuloDaCélulaToolStripMenuItem7.Visible = ok

        ExcluirTileToolStripMenuItem.Visible = ok
        ExcluirTileToolStripMenuItem1.Visible = ok
        ExcluirTileToolStripMenuItem2.Visible = ok
        ExcluirTileToolStripMenuItem3.Visible = ok
        ExcluirTileToolStripMenuItem4.Visible = ok
        ExcluirTileToolStripMenuItem6.Visible = ok
        ExcluirTileToolStripMenuItem7.Visible = ok

    End Sub
    Private Sub ClearTabPage(tabPage As XtraTabPage)
        ' emcarga stays True while the page is torn down and is reset to False at the end.
        emcarga = True
        Dim tabIndex As Integer = TabControl1.SelectedTabPageIndex
        Dim i As Integer

        ' The loop counts down because disposing a control removes it from its parent's
        ' collection; going backwards keeps the remaining indices valid.
        For i = tabPage.Controls.Count - 1 To 0 Step -1
            If tabPage.Controls.Count > 0 Then tabPage.Controls(i).Dispose()

        Next
        ' The page is removed from TabControl1 before it is disposed itself.
        TabControl1.TabPages.Remove(tabPage)
        tabPage.Dispose()
        tabPage = Nothing
        ' A collection is forced right after the page and its controls are disposed.
        GC.Collect()

        emcarga = False
    End Sub

End Class
