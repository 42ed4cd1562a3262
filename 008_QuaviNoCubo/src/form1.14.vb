' Exports the visible tab page as a screen capture, either as a JPEG file or as an HTML page that
' embeds it as base64, and dumps a DataGridView into an Excel workbook or a semicolon-separated
' text file. The capture helper copiaaba is shared by criahtml and criaimagem, and both first
' check that a temp folder is writable through CheckDirectoryAccess. Timer2 rotates the selected
' tab and Timer1 empties every tab and reloads through carrega_sql, both only outside "desenv"
' mode. Lookup helpers resolve tabs by caption or by the vnometab slots, and read per-chart lines
' from ini files chosen from the current tab and vgauge. The chart-edit handlers disable both
' timers while the modal form9_chart is open and call le_timer afterwards.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.Sql
Imports System.Threading
Imports System.Threading.Thread
Imports System.IO
Imports System.Security.Cryptography

Imports System.Data
Imports System.Data.OleDb
Imports System.Diagnostics
Imports System.Web.UI
Imports System.Text

Imports System.Web.Mail
Imports System.Web


Imports Devart.Data.Universal
Imports FirebirdSql.Data.FirebirdClient



Imports DevExpress.CodeParser
Imports DevExpress.Utils
Imports DevExpress.XtraTab
Imports DevExpress.Configuration
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraCharts
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.API
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.DXperience
Imports DevExpress.XtraNavBar

Imports sapliga = Sap.Data.Hana
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes temp\tabp.html as one inline JPEG data URI and also leaves temp\tabp.bmp beside it,
    ''' whose bytes are JPEG despite the extension.
    ''' </summary>
    Public Sub criahtml()
        Try

            ' The temp folder under the working directory is created if missing and probed with a
            ' real write, and without write access nothing is captured.
            If CheckDirectoryAccess(".\" & "temp") = False Then
                MessageBox.Show(acha_idioma("Parece que você não tem permissão de escrita no diretório do software, abortando", Nothing, 0))
                Exit Sub
            End If

            Dim bmp As Bitmap = copiaaba()

            bmp.Save(Replace(".\temp\" & "tabp.bmp", "\", Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg) ' Mono's libgdiplus takes the path as written

            'gera base64
            Dim ms As New IO.MemoryStream()
            ' The same bitmap is encoded a second time into memory so the HTML needs no separate
            ' image file, which is why the bitmap is disposed only after both saves.
            bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            Dim byteImage As Byte() = ms.ToArray()
            ms.Dispose()
            bmp.Dispose()
            ' Base64 turns every 3 bytes into 4 characters, so a 30,000-byte JPEG becomes a
            ' 40,000-character string inside the img tag.
            Dim SigBase64 As String = Convert.ToBase64String(byteImage)

            Dim fs As FileStream
            ' A leftover file that cannot be deleted, for example because it is open elsewhere,
            ' ends the export with a message instead of being overwritten.
            Try
                Dim filePath As String = ".\temp\" & "tabp.html"
                'Exclui os arquivos na pasta temp
                If File.Exists(filePath) Then
                    File.Delete(filePath)
                End If
            Catch ex As Exception
                MessageBox.Show(acha_idioma("Ocorreu um erro ao deletar um arquivo temporário, verifique se o mesmo não está aberto", Nothing, 0))
                Exit Sub
            End Try
            fs = New FileStream(".\temp\" & "tabp.html", FileMode.Create, FileAccess.Write)
            Dim sw As New StreamWriter(fs)
            ' FileMode.Create has already truncated the file, so seeking to the end lands at
            ' offset 0.
            sw.BaseStream.Seek(0, SeekOrigin.End)
            sw.WriteLine("<html>")
            sw.WriteLine("<img src='data:image/jpeg;base64," & SigBase64 & "'/></html>")
            ' Closing the StreamWriter flushes it and closes the underlying FileStream as well.
            sw.Close()
        Catch ex As System.Exception
            MsgBox(acha_idioma("Erro ao exportar html: ", Nothing, 0) & ex.Message)
        End Try


    End Sub

    ' The tab as the screen shows it, repainted once the menu's drop-down has closed (criaimagem too:
    ' Mono's DrawToBitmap paints no child controls).
    Private Function copiaaba() As Bitmap
        tabp.Refresh()
        Application.DoEvents()
        Dim bmp As New Bitmap(tabp.Width, tabp.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb) ' Mono's libgdiplus cannot write 64 bpp as JPEG
        ' Example: a tab at screen point (1800, 200) with a 1920x1040 working area on a 1920x1080
        ' screen gives an intersection of 120x880, so only that block is copied and the rest of
        ' the bitmap keeps its initial pixels.
        Dim objGraphics As Graphics = Graphics.FromImage(bmp)
        ' The copy is clipped to the tab-sized bitmap, so only the tab's area of the screen
        ' ends up in the image.
        ' The block stays within the screen: Mono's X11 copy fails for one reaching past it (Windows clips it).
        objGraphics.CopyFromScreen(tabp.PointToScreen(New Point(0, 0)).X, tabp.PointToScreen(New Point(0, 0)).Y, 0, 0, Rectangle.Intersect(Screen.PrimaryScreen.Bounds, New Rectangle(tabp.PointToScreen(New Point(0, 0)), Screen.PrimaryScreen.WorkingArea.Size)).Size, CopyPixelOperation.SourceCopy)
        objGraphics.Dispose()
        ' The caller owns the returned bitmap and must dispose it, as criahtml and criaimagem do
        ' after saving.
        Return bmp
    End Function

    ''' <summary>
    ''' Passing no arguments means n = 0, so the user chooses the destination in the save dialog.
    ''' </summary>
    Private Sub ImagemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImagemToolStripMenuItem.Click

        criaimagem()

    End Sub

    ''' <summary>
    ''' Returns True only when the directory exists or can be created and a new probe file can be
    ''' created, written and deleted inside it.
    ''' </summary>
    Private Function CheckDirectoryAccess(dir As String) As Boolean

        Dim imageFile As String = dir & "\\tempfile.tmp"

        If Directory.Exists(dir) = False Then
            Try
                Directory.CreateDirectory(dir)
            Catch ex As Exception
                Return False
            End Try

        End If

        If Directory.Exists(dir) = True Then

            Try

                ' CreateNew throws if the probe file already exists, so a leftover tempfile.tmp
                ' makes the check return False.
                Using writer As System.IO.FileStream = New System.IO.FileStream(imageFile, IO.FileMode.CreateNew, IO.FileAccess.Write)

                    writer.WriteByte(30)

                End Using

                If IO.File.Exists(imageFile) = True Then

                    IO.File.Delete(imageFile)
                    Return True
                End If

            Catch ex As Exception
                Return False
            End Try

        End If

        ' Reached when the directory still does not exist after creation, or when the probe file
        ' is gone before the Exists check.
        Return False

    End Function

    ''' <summary>
    ''' n selects the destination: 0 asks with a save dialog, and any other value writes under
    ''' pastaprojeto\temp, to the fixed .bmp name by default, to the fixed .jpg name for 2, or to
    ''' the caller's str1 path for 3.
    ''' </summary>
    Public Sub criaimagem(Optional n As Integer = 0, Optional str1 As String = "")

        Dim spath As String

        Try

            ExportarTelaToolStripMenuItem.Visible = False

            tabp.Refresh()
            ' The one-second sleep runs on the UI thread, so the form does not respond while the
            ' screen settles before the copy.
            Sleep(1000)

            spath = ""

            If n = 0 Then

                Dim b As Bitmap = copiaaba()
                Save1.Title = "Selecione uma caminho"
                Save1.InitialDirectory = pastaprojeto & "\temp"
                Save1.FileName = "MelleTecBI.jpg"
                ' Cancelling leaves spath empty and saves nothing, but es_exportar is still called
                ' below.
                If Save1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    spath = Save1.FileName.ToString
                    If Trim(spath) = "" Then
                        'do nothing
                    Else
                        b.Save(Replace(spath, "\", Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg) ' Mono's libgdiplus takes the path as written
                        Dim dir1 As DialogResult
                        dir1 = MessageBox.Show(Form.ActiveForm, acha_idioma("Mensagem exportada em ", Nothing, 0) & spath & acha_idioma(", deseja abrir agora?", Nothing, 0) _
                            , projeto,
                            MessageBoxButtons.YesNo)
                        ' Starting the saved path as a process opens it with the viewer the system
                        ' associates with the file.
                        If dir1 = Windows.Forms.DialogResult.Yes Then
                            Dim p As New System.Diagnostics.Process
                            p.StartInfo.FileName = spath
                            p.Start()

                        End If
                    End If

                End If
                b.Dispose()

            Else

                ' This creates the folder under pastaprojeto, while the access check below probes
                ' the temp folder under the current working directory, which can be a different
                ' place.
                If Directory.Exists(pastaprojeto & "\temp") = False Then
                    Directory.CreateDirectory(pastaprojeto & "\temp")
                End If

                If CheckDirectoryAccess(".\" & "\temp") = False Then
                    MessageBox.Show(acha_idioma("Parece que você não tem permissão de escrita no diretório do software, abortando", Nothing, 0))
                    ExportarTelaToolStripMenuItem.Visible = True
                    Exit Sub
                End If

                spath = pastaprojeto & "\temp\MelleTecBI.bmp"

                ' The fixed .bmp file is deleted for every non-zero n, even when n = 2 or 3 then
                ' writes to another path.
                Try
                    If File.Exists(spath) Then
                        ' Use a try block to catch IOExceptions, to
                        ' handle the case of the file already being
                        ' opened by another process.
                        File.Delete(spath)
                    End If
                Catch ex As Exception
                    MessageBox.Show(acha_idioma("Ocorreu um erro ao deletar um arquivo temporário, verifique se o mesmo não está aberto", Nothing, 0))
                    ExportarTelaToolStripMenuItem.Visible = True
                    Exit Sub
                Finally
                End Try

                ' Because str1 replaces spath only after the delete, the caller's file is not
                ' removed first and Save overwrites it.
                If n = 3 Then
                    spath = str1
                End If

                If n = 2 Then
                    spath = pastaprojeto & "\temp\MelleTecBI.jpg"
                End If

                Dim b As Bitmap = copiaaba()
                ' The content is always JPEG, whatever extension spath has. The path goes with the
                ' system's separator: Mono's libgdiplus takes it as written.
                b.Save(Replace(spath, "\", Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
                b.Dispose()

            End If
            ' The menu item is shown again here, and also on the early exits and after an exception.
            ExportarTelaToolStripMenuItem.Visible = True
            es_exportar()
        Catch ex As System.Exception
            ExportarTelaToolStripMenuItem.Visible = True
            MsgBox(acha_idioma("Erro ao gerar imagem: ", Nothing, 0) & ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' Excel is made visible before filling, so the user watches the sheet grow; headers go in bold
    ''' in row 1 and every grid row follows in column order.
    ''' </summary>
    Public Sub ExportToExcel(ByVal dgvName As DataGridView, Optional ByVal fileName As String = "")

        Dim objExcel As New Excel.Application()
        Dim objWorkSheet As Excel.Worksheet

        Try

            Dim objWorkBook As Excel.Workbook = objExcel.Workbooks.Add()
            objWorkSheet = objWorkBook.Worksheets(1)
            objExcel.Visible = True
            Dim i As Short
            Dim col As DataGridViewColumn
            i = 1
            For Each col In dgvName.Columns
                objWorkSheet.Cells(1, i) = col.HeaderText
                objWorkSheet.Cells(1, i).Font.Bold = True
                i = i + 1
            Next
            'Rows Records
            Dim row As DataGridViewRow
            ' Row 1 holds the headers, so the grid's first row lands in sheet row 2 and its n-th
            ' row in row n + 1.
            Dim j As Integer = 2
            For Each row In dgvName.Rows
                Dim cell As DataGridViewCell
                i = 1
                For Each cell In row.Cells
                    ' Each cell is set through its own COM call, so large grids fill slowly.
                    objWorkSheet.Cells(j, i) = cell.Value
                    i = i + 1
                Next
                j = j + 1
            Next

            objWorkSheet.Columns.AutoFit()

        Catch ex As System.Exception
            Windows.Forms.MessageBox.Show(Form.ActiveForm, acha_idioma("Erro não identificado. Mensagem original:", Nothing, 0) & vbNewLine & ex.Message)
        Finally
            ' Dropping the references and collecting twice with finalizer waits lets the runtime
            ' release its COM wrappers, while the visible Excel instance stays open for the user.
            objWorkSheet = Nothing
            objExcel = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            GC.WaitForPendingFinalizers()


        End Try

    End Sub


    ''' <summary>
    ''' Writes pastaprojeto\TXTs\&lt;projeto&gt;.txt, replacing any existing file: a header line,
    ''' then one line per grid row; for example columns A and B with a row (1, x) give "A;B" and
    ''' "1;x".
    ''' </summary>
    Public Sub ExportToTXT(ByVal dgvName As DataGridView, Optional ByVal fileName As String = "")

        Dim writer As New StreamWriter(pastaprojeto & "\" & "TXTs\" & projeto & ".txt")

        Try

            ' create a row to hold the fields
            Dim line As String = ""


            ' Add field header titles
            For Each column As DataGridViewColumn In dgvName.Columns


                ' A ';' is added before every field except the first one.
                If column.Index > 0 Then line = line & ";"

                line = line & column.HeaderText

            Next

            writer.WriteLine(line)

            ' Add data rows
            For Each row As DataGridViewRow In dgvName.Rows


                line = ""
                For Each column As DataGridViewCell In row.Cells

                    If column.ColumnIndex > 0 Then line = line & ";"

                    ' A cell whose Value is Nothing concatenates as an empty string, leaving two
                    ' separators side by side.
                    line = line & column.Value

                Next

                writer.WriteLine(line)

            Next

        Catch ex As System.Exception
            Windows.Forms.MessageBox.Show(Form.ActiveForm, acha_idioma("Erro não identificado. Mensagem original:", Nothing, 0) & vbNewLine & ex.Message)
        Finally
            writer.Close()

        End Try

        ' The path message appears even after the error message, because it follows the Try block.
        MsgBox("Arquivo gerado em: " & pastaprojeto & "\" & "TXTs\" & projeto & ".txt")
    End Sub

    ''' <summary>
    ''' Acts only when the right-clicked control is a chart and the mode is "desenv": after the
    ''' modal editor closes, indelete decides between removing the chart and reloading it.
    ''' </summary>
    Private Sub EditarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarToolStripMenuItem.Click

        If (TypeOf rightcontrol Is ChartControl) Then
            gaugexch = rightcontrol
            vgauge = gaugexch.Name
            If modo = "desenv" Then
                Timer1.Enabled = False

                Timer2.Enabled = False

                form9_chart.ShowDialog()
                If indelete = True Then
                    exclui_chart(gaugexch)
                Else

                    load_chart(gaugexch, Nothing, True, "", "", "", "", "", "", "")
                End If
                indelete = False
                le_timer()
            Else
                ' Outside "desenv" no editor opens and only the delete flag is cleared.
                indelete = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rotation runs only while the interval box holds a number and the mode is not "desenv"; with
    ''' 3 tabs the selection goes 0, 1, 2, 0.
    ''' </summary>
    Private Sub Timer2_Tick1(sender As Object, e As EventArgs) Handles Timer2.Tick

        If IsNumeric(ToolStripTextBox1.Text) And modo <> "desenv" Then

            If TabControl1.SelectedTabPageIndex < TabControl1.TabPages.Count - 1 Then

                TabControl1.SelectedTabPageIndex = TabControl1.SelectedTabPageIndex + 1
            Else

                TabControl1.SelectedTabPageIndex = 0

            End If

        End If

    End Sub

    Private Sub Timer1_Tick1(sender As Object, e As EventArgs) Handles Timer1.Tick


        Dim ntabpages As Integer
        Dim control_ As Windows.Forms.Control
        Dim i As Integer

        If modo <> "desenv" Then
            ' The ini value "tabpages" counts pages, so 4 gives indexes 0 to 3 as the pages to
            ' clear.
            ntabpages = INI.INIRead(spath, projeto, "tabpages") - 1

            For i = 0 To ntabpages
                ' Removing index 0 until the collection is empty takes every control off the page
                ' before the reload rebuilds them.
                While TabControl1.TabPages.Item(i).Controls.Count > 0
                    TabControl1.TabPages.Item(i).Controls.RemoveAt(0)
                End While
            Next

            ' The wait dialog stays up while carrega_sql runs on the UI thread and is disposed
            ' when it returns.
            control_ = New DevExpress.Utils.WaitDialogForm(acha_idioma("Processando informações.", Nothing, 0), acha_idioma("Aguarde", Nothing, 0))

            control_.Show()
            control_.Refresh()
            carrega_sql("sim", "", "", False, "", "")
            control_.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' Evaluates an arithmetic expression through a DataColumn expression; commas become dots
    ''' first, so "1,5*2" turns into "1.5*2" and yields 3, and blank text returns 0.
    ''' </summary>
    Private Function ProcessCommand(txt As String) As Double
        Try

            If Trim(txt) = "" Then Exit Function

            txt = Replace(txt, ",", ".")

            Dim result As Object
            Dim table As New DataTable()
            ' The column is typed Decimal and computed from the expression, and a single row is
            ' added so there is a value to read back.
            table.Columns.Add("Eval", System.Type.GetType("System.Decimal"), txt)
            table.Rows.Add(0)
            result = table.Rows(0)("Eval")

            ProcessCommand = result

        Catch
            ' If the expression does not parse, numeric text is returned as the result and
            ' converted to Double; other text leaves the result at 0.
            If IsNumeric(txt) Then ProcessCommand = txt

        End Try

    End Function

    ''' <summary>
    ''' Compares trimmed captions case-sensitively and does not exit the loop, so the last matching
    ''' page wins; Nothing when none matches.
    ''' </summary>
    Public Function acha_tab(ByVal nome As String) As XtraTabPage

        acha_tab = Nothing

        For i = 0 To TabControl1.TabPages.Count - 1

            If Trim(TabControl1.TabPages.Item(i).Text) = Trim(nome) Then

                acha_tab = TabControl1.TabPages.Item(i)

            End If

        Next i

    End Function

    ''' <summary>
    ''' Unlike acha_tab, the comparison ignores case and the first match's index is returned, or -1
    ''' when none matches.
    ''' </summary>
    Public Function acha_tabi(ByVal nome As String) As Integer

        Dim i As Integer

        acha_tabi = -1

        For i = 0 To TabControl1.TabPages.Count - 1

            If Trim(LCase(TabControl1.TabPages.Item(i).Text)) = Trim(LCase(nome)) Then

                acha_tabi = i

                Exit For

            End If

        Next i

    End Function

    ''' <summary>
    ''' Searches vnometab slots 1 to 100, skipping blank entries, and returns the 1-based slot as
    ''' text; if vnometab(3) equals the name it returns "3", and "-1" when nothing matches.
    ''' </summary>
    Public Function acha_tabn(ByVal nome As String) As String

        Dim i As Integer

        Dim txt As String

        acha_tabn = -1

        For i = 1 To 100

            txt = vnometab(i)

            If Trim(nome) = Trim(txt) And Trim(txt) <> "" Then

                acha_tabn = Trim(i)

                Exit For

            End If

        Next i

    End Function

    Private Sub ToolStripTextBox1_LostFocus(sender As Object, e As EventArgs) Handles ToolStripTextBox1.LostFocus

        If modo = "desenv" Then MsgBox(acha_idioma("Atenção, em modo desenvolvimento o rodizio não será efetuado!", Nothing, 0), MsgBoxStyle.Information)



        le_timer()
        ' The text is saved under key "rabas" in config_<projeto>.ini, whether or not it is
        ' numeric.
        INI.INIWrite(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "rabas", ToolStripTextBox1.Text, False)

    End Sub

    ''' <summary>
    ''' Both the edit and the new menu items call editaabas.
    ''' </summary>
    Private Sub EditarAbasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarAbasToolStripMenuItem.Click, NovaToolStripMenuItem.Click
        editaabas()


    End Sub

    ''' <summary>
    ''' Same flow as the chart edit handler above, except that form9_chart is closed before being
    ''' shown again and indelete is not cleared afterwards.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click


        If (TypeOf rightcontrol Is ChartControl) Then
            Dim gauge1 As ChartControl
            gauge1 = rightcontrol
            vgauge = gauge1.Name
            If modo = "desenv" Then


                Timer1.Enabled = False

                Timer2.Enabled = False

                form9_chart.Close()

                form9_chart.ShowDialog()
                If indelete = True Then
                    exclui_chart(gauge1)
                Else

                    load_chart(gauge1, Nothing, True, "", "", "", "", "", "", "")
                End If
                le_timer()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads TXTs\as_&lt;projeto&gt;.txt as "key|value" lines, and the first line whose trimmed key
    ''' equals the trimmed text returns its trimmed value; "total | Sum" maps "total" to "Sum", and
    ''' otherwise the text comes back unchanged.
    ''' </summary>
    Public Function acha_as(txt As String) As String

        Dim tr As String
        tr = txt

        Dim strArray() As String

        If File.Exists(pastaprojeto & "\" & "TXTs\as_" & projeto & ".txt") Then
            'read file
            Dim objReader As New System.IO.StreamReader(pastaprojeto & "\" & "TXTs\as_" & projeto & ".txt")
            Do While objReader.Peek() <> -1
                strArray = Split(objReader.ReadLine(), "|")
                If UBound(strArray) >= 1 AndAlso Trim(strArray(0)) = Trim(txt) Then
                    tr = Trim(strArray(1))
                    objReader.Close()
                    Return tr
                End If
            Loop
            objReader.Close()
        End If

        Return tr

    End Function


    Private Sub QuaviNoToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Dim p As New System.Diagnostics.Process
        Dim spath As String
        ' The address set in the ini key "sitetutorial" takes precedence over the built-in one,
        ' and starting it opens it with the system's default handler.
        spath = INI.INIRead(Module1.spath, projeto, "sitetutorial", "", False, False)
        If Trim(spath) <> "" Then

            p.StartInfo.FileName = spath

        Else

            p.StartInfo.FileName = "https://www.cockpit-vendor.example/QuaviNo/QuaviNo.html"

        End If

        p.Start()
    End Sub

    ''' <summary>
    ''' Returns the whole first line whose first field equals txt, searching
    ''' &lt;vgauge&gt;_valores.ini split on ";" and then &lt;vgauge&gt;_formula.ini split on ",", or
    ''' "" when neither has a match.
    ''' </summary>
    Public Function acha_valor(txt As String, tabpn As String) As String
        Dim linha As String
        Dim valor As String
        Dim tabp As String

        valor = ""
        ' With a blank tabpn the folder defaults to the selected index plus one, so index 1 gives
        ' "Tabpage2", unless acha_tabn below finds a slot for the tab's caption.
        tabp = "Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim vtab As Integer
            ' Any failure in this lookup is ignored and keeps the index-based folder name.
            vtab = Trim(acha_tabn(Module1.tabp.Text))
            If vtab > 0 Then
                tabp = "Tabpage" & Trim(vtab)
            End If


        Catch ex As System.Exception

        End Try


        ' A non-blank tabpn picks the folder directly, so "3" gives "tabpage3".
        linha = pastaprojeto & "\" & pasta & "\ini\" & IIf(Trim(tabpn) = "", tabp, "tabpage" & tabpn) & "\" & vgauge & "_valores.ini"

        If File.Exists(linha) Then
            Dim objReader As New System.IO.StreamReader(linha)
            Do While objReader.Peek() <> -1
                linha = objReader.ReadLine()

                If Trim(linha) <> "" Then
                    Dim s() As String
                    s = Split(linha, ";")
                    If Trim(s(0)) = Trim(txt) Then
                        objReader.Close()
                        Return linha
                    End If
                End If
            Loop
            objReader.Close()
        End If

        linha = pastaprojeto & "\" & pasta & "\ini\" & IIf(Trim(tabpn) = "", tabp, "tabpage" & tabpn) & "\" & vgauge & "_formula.ini"

        If File.Exists(linha) Then
            Dim objReader As New System.IO.StreamReader(linha)
            Do While objReader.Peek() <> -1
                linha = objReader.ReadLine()

                If Trim(linha) <> "" Then
                    Dim s() As String
                    s = Split(linha, ",")
                    If Trim(s(0)) = Trim(txt) Then
                        objReader.Close()
                        Return linha
                    End If
                End If
            Loop
            objReader.Close()
        End If

        Return ""

    End Function


    ''' <summary>
    ''' Uses the same folder choice as acha_valor, but reads &lt;vgauge&gt;_dimension.ini and
    ''' matches txt against the first or the second ";" field.
    ''' </summary>
    Public Function acha_dim(txt As String, tabpn As String) As String
        Dim linha As String
        Dim valor As String
        Dim tabp As String

        valor = ""
        tabp = "Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim vtab As Integer
            vtab = Trim(acha_tabn(Module1.tabp.Text))
            If vtab > 0 Then
                tabp = "Tabpage" & Trim(vtab)
            End If
        Catch ex As System.Exception

        End Try

        linha = pastaprojeto & "\" & pasta & "\ini\" & IIf(Trim(tabpn) = "", tabp, "tabpage" & tabpn) & "\" & vgauge & "_dimension.ini"

        If File.Exists(linha) Then
            ' Read with the system's default encoding rather than UTF-8, so accented text is
            ' decoded with the local code page.
            Dim objReader As New System.IO.StreamReader(linha, System.Text.Encoding.Default)
            Do While objReader.Peek() <> -1
                linha = objReader.ReadLine()
                Dim s() As String
                s = Split(linha, ";")
                If Trim(s(0)) = Trim(txt) Or (UBound(s) >= 1 AndAlso Trim(s(1)) = Trim(txt)) Then
                    objReader.Close()
                    Return linha
                End If
            Loop
            objReader.Close()
        End If

        Return ""

    End Function


    ''' <summary>
    ''' Starting a drag over the nav bar clears the delete flag used by the chart-edit handlers.
    ''' </summary>
    Private Sub NavBarControl1_DragEnter(sender As Object, e As Windows.Forms.DragEventArgs) Handles NavBarControl1.DragEnter
        indelete = False

    End Sub

    ''' <summary>
    ''' Delegates to editar1.
    ''' </summary>
    Private Sub EditarSemRecarregarDadosDepoisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarSemRecarregarDadosDepoisToolStripMenuItem.Click
        editar1()

    End Sub
End Class
