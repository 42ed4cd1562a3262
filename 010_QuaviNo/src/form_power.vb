' Lets the user map tab pages or named controls of the main form to slides and positions, then
' exports screen captures of them as pictures into a PowerPoint file. The mapping grid is filled
' by carrega_grid from the per-project ppoint_<projeto>.ini text file and written back by salvar,
' while paths and slide size sit in the settings file at sPath. exportar saves first, then walks
' the grid rows sorted by slide: it switches and refreshes form1's tab, captures an image into the
' project's temp folder and places it on a slide. It then writes either a fresh document or the
' chosen template through ImageExporter and DocumentCallBack.
Imports System.IO
Imports Arctorus.Documents
Imports Arctorus.Documents.Pptx.Image

Public Class form_power
    ''' <summary>
    ''' Path of the settings file, set from pconfig on load and used by every INIRead and INIWrite
    ''' in this form.
    ''' </summary>
    Dim sPath As String
    Dim chave As String = ""

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        exportar()
    End Sub
    ''' <summary>
    ''' Passed to exporter.Export when a template is used; sets the page size in pixels only when
    ''' both size boxes are numeric, otherwise keeping the template's size, and always sets the
    ''' keywords.
    ''' </summary>
    Public Function DocumentCallBack(doc As Document) As Boolean
        If IsNumeric(TextBox2.Text) And IsNumeric(TextBox3.Text) Then

            doc.PageSize.SizePx = New SizeF(CSng(TextBox2.Text), CSng(TextBox3.Text))

        End If
        doc.DocumentProperties.Keywords = "FenraVel"

        Return True

    End Function

    ''' <summary>
    ''' Restores the output path, template path, combo text and slide size from the settings file
    ''' and sets the library license. It builds the grid only when an output path is already stored;
    ''' otherwise LinkLabel1 builds it later.
    ''' </summary>
    Private Sub fpower_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ingrav = False
            sPath = pconfig()

            Label2.Text = Trim(INI.INIRead(sPath, projeto, "ppt"))
            Label7.Text = Trim(INI.INIRead(sPath, projeto, "pptt"))

            ComboBox1.Text = Trim(INI.INIRead(sPath, projeto, "combochave"))



            grava_log("exp ppt", "entrou", "", "")
            Dim License As New License()
            License.SetLicense("arctorus.documents.FenraVel.lic")

            TextBox2.Text = Trim(INI.INIRead(sPath, projeto, "swidth"))
            TextBox3.Text = Trim(INI.INIRead(sPath, projeto, "sheight"))

            GridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            GridView1.AllowUserToOrderColumns = True

            grava_log("exp ppt", "antes de carregar", "", "")

            If Trim(Label2.Text) <> "" Then
                carrega_grid()


            End If
        Catch ex As Exception

            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds all grid columns from scratch and then reloads the rows from disk, so any unsaved
    ''' grid edits are lost each time it runs.
    ''' </summary>
    Public Sub carrega_grid()
        Dim arquivoppt, nomeppt As String
        Dim dgvCmb As System.Windows.Forms.DataGridViewComboBoxColumn

        nomeppt = Label2.Text

        GridView1.AutoGenerateColumns = False
        GridView1.Rows.Clear()
        GridView1.Columns.Clear()

        dgvCmb = New System.Windows.Forms.DataGridViewComboBoxColumn

        dgvCmb.HeaderText = "Aba"

        dgvCmb.Name = "aba"
        dgvCmb.Width = 120

        grava_log("exp ppt", "ao iniciar carregamento", "", "")

        Dim maxtabpages, linhacvt As String
        Dim maxt As Integer

        ' The number of tabs offered comes from the "tabpages" setting. For example, "4" gives
        ' Tabpage1 to Tabpage4, and a missing or non-numeric value falls back to a single
        ' Tabpage1.
        maxtabpages = INI.INIRead(sPath, projeto, "tabpages", "", False, False)
        maxt = Val(maxtabpages)
        If maxt = 0 Then maxt = 1

        linhacvt = ""
        For w = 1 To maxt
            dgvCmb.Items.Add("Tabpage" + Trim(w))
        Next

        GridView1.Columns.Add(dgvCmb)

        GridView1.Columns.Add("nomeabax", "Nome aba")

        GridView1.Columns.Add("nomeaba", "Componente (opcional)")

        GridView1.Columns.Add("grupo", "Grupo")

        GridView1.Columns.Add("slide", "Slide")
        ' The slide column is the key both this method and exportar sort by.
        GridView1.Columns("slide").ValueType = GetType(Integer)

        GridView1.Columns.Add("esquerda", "Posição esquerda(left)")
        GridView1.Columns.Add("direita", "Posição acima(top)")

        GridView1.Columns.Add("largura", "Largura(width)")
        GridView1.Columns.Add("altura", "Altura(height)")


        GridView1.Columns(1).Width = 250
        GridView1.Columns(2).Width = 150

        ' Outside "desenv" mode the grid is disabled, so the mapping can be viewed but not edited.
        If modo <> "desenv" Then
            GridView1.Enabled = False
        End If

        grava_log("exp ppt", "ao iniciar leitura", "", "")

        ' Each line holds aba,component,group,slide,left,top,width,height in the order salvar
        ' writes them.
        arquivoppt = pastaprojeto + "\ppoint_" + projeto + ".ini"

        If File.Exists(arquivoppt) = True Then
            Dim leiapowerpoint As New StreamReader(arquivoppt, False)
            Dim vlinha As String
            Dim linha() As String
            Dim p As Integer
            Dim po() As String
            Dim tabp As String
            If File.Exists(arquivoppt) Then
                While leiapowerpoint.Peek <> -1

                    vlinha = leiapowerpoint.ReadLine

                    po = Split(vlinha, ",")
                    ' A group cell listing several groups is saved with its commas: past eight
                    ' fields, those between the component and the last five are the group's.
                    If UBound(po) > 7 Then po = po.Take(2).Concat({Join(po.Skip(2).Take(UBound(po) - 6).ToArray(), ",")}).Concat(po.Skip(UBound(po) - 4)).ToArray()
                    ' "Tabpage" is seven characters, so reading from position 8 gives the tab
                    ' number: "Tabpage3" gives 3.
                    p = Mid(po(0), 8)


                    ' The tab's display name is looked up from the setting "tabpages<n>" and is
                    ' never stored in the mapping file.
                    tabp = INI.INIRead(sPath, projeto, "tabpages" + Trim(p), "", False, False)

                    ' The nine values follow the column order built above, with the looked-up tab
                    ' name placed second.
                    linha = {Trim(po(0)), tabp, Trim(po(1)), Trim(po(2)), Trim(po(3)), Trim(po(4)), Trim(po(5)), Trim(po(6)), Trim(po(7))}

                    GridView1.Rows.Add(linha)
                End While

                leiapowerpoint.Close()
            End If
            GridView1.Sort(GridView1.Columns("slide"), System.ComponentModel.ListSortDirection.Ascending)

            grava_log("exp ppt", "final da leitura", "", "")

        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        open1.Filter = "PPTX File(*.pptx)|*.pptx|PPT File(*.ppt)|*.ppt"

        If open1.ShowDialog = DialogResult.OK Then
            Label2.Text = open1.FileName
            INI.INIWrite(sPath, projeto, "ppt", Label2.Text, False)
            ' Builds the grid only if it was not built at load, which happens when no output path
            ' was stored then.
            If GridView1.Columns.Count = 0 Then carrega_grid()

        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim P As New Process
        P.StartInfo.FileName = Label2.Text
        P.Start()
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Open2.Filter = "PPTX File(*.pptx)|*.pptx|PPT File(*.ppt)|*.ppt|PPT Modelo File(*.potx)|*.potx"

        If Open2.ShowDialog = DialogResult.OK Then
            Label7.Text = Open2.FileName
            INI.INIWrite(sPath, projeto, "pptt", Label7.Text, False)
            ' Reloads the grid from the saved file, so unsaved edits are dropped.
            carrega_grid()

        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' With the template path empty, File.Exists(modelo) is false during export, so a new
        ' document is built instead.
        Label7.Text = ""
        INI.INIWrite(sPath, projeto, "pptt", Label7.Text, False)
    End Sub
    ''' <summary>
    ''' Exports the selected rows, or all rows in the group typed in TextBox1, then closes the form.
    ''' A capture failure aborts the whole export before the output file is touched.
    ''' </summary>
    Public Sub exportar()

        Dim grupodoc As String
        grupodoc = Trim(TextBox1.Text)
        Dim doc As Document
        Dim exporter As ImageExporter
        Dim paginabase, ctp As Integer
        Dim nomeppt, modelo, nomegrupos() As String
        Dim testegrupo As Boolean


        Try
            ' Commits a cell still being edited so its value is saved and exported.
            GridView1.EndEdit()

            If Trim(Label2.Text) <> "" Then

                nomeppt = Label2.Text
                modelo = Label7.Text

                ' Writes the settings and mapping file (and shows its confirmation) before
                ' anything is captured.
                salvar()

                paginabase = 0
                ' Zero-based slide index for the next picture. ctp -1 marks that no tab is loaded
                ' yet, so the first exported row always loads its tab.
                ctp = -1

                If Not Directory.Exists(pastaprojeto + "\temp") Then
                    Directory.CreateDirectory(pastaprojeto + "\temp")
                End If

                doc = New Document()
                exporter = New ImageExporter()


                Dim page As Page = doc.FirstPage

                ' Sorting by slide keeps rows processed in slide order, and consecutive rows of
                ' the same tab skip the reload below.
                GridView1.Sort(GridView1.Columns("slide"), System.ComponentModel.ListSortDirection.Ascending)

                For Each linha As DataGridViewRow In GridView1.Rows
                    Dim arquivo, esquerda, direita, largura, altura As String
                    Dim sheetIndex, texto, grupocomp, casoseq As String

                    ' Only without a template is the page size set here, in points, before pages
                    ' are created; template exports size pages in DocumentCallBack instead.
                    If Trim(modelo) = "" Then
                        ' set default page size (new pages will have this page size) before adding pages
                        If IsNumeric(TextBox2.Text) And IsNumeric(TextBox3.Text) Then

                            doc.PageSize.SizePt = New SizeF(CSng(TextBox2.Text), CSng(TextBox3.Text))

                        End If
                    End If

                    testegrupo = False
                    If grupodoc <> "" Then

                        ' The group cell may list several groups. With grupo "A, B" and TextBox1
                        ' "B", the trimmed second entry matches.
                        nomegrupos = Split(Trim(linha.Cells("grupo").Value), ",")

                        For g = 0 To UBound(nomegrupos)
                            If grupodoc = Trim(nomegrupos(g)) Then
                                testegrupo = True
                                Exit For
                            End If
                        Next
                    End If

                    ' With no group typed, only rows selected in the grid are exported; with a
                    ' group typed, selection is ignored.
                    If (linha.Selected And grupodoc = "") Or (grupodoc <> "" And testegrupo) Then

                        sheetIndex = linha.Cells("aba").Value

                        Dim ctv As Integer
                        ' "Tabpage2" gives 2, which is tab index 1 on form1.
                        ctv = Mid(sheetIndex, 8)

                        ' The main form's tab is switched and its data reloaded only when this
                        ' row's tab differs from the last one loaded, followed by a blocking
                        ' four-second pause.
                        If ctp <> ctv - 1 Then
                            form1.TabControl1.SelectedTabPageIndex = ctv - 1
                            tabp = form1.TabControl1.TabPages(ctv - 1)

                            ctp = form1.TabControl1.SelectedTabPageIndex

                            grava_log("pptx", "inicio... tabpage: ", Trim(ctp + 1), "")

                            form1.carrega_sql("sim", "", "", False, "", "", "", False)

                            status.Text = "Exportando aba... " + tabp.Name

                            Threading.Thread.Sleep(4000)

                        End If

                        texto = linha.Cells("nomeaba").Value
                        arquivo = ""

                        largura = linha.Cells("largura").Value
                        altura = linha.Cells("altura").Value

                        ' An empty component means the whole tab page is captured, saved as
                        ' temp\<aba>.bmp, with the tab's own size used for any width or height
                        ' that is not numeric.
                        If Trim(texto) = "" Then

                            Dim bitmap As New Bitmap(tabp.Width, tabp.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                            tabp.DrawToBitmap(bitmap, tabp.ClientRectangle)
                            arquivo = pastaprojeto + "\temp\" + sheetIndex + ".bmp"
                            bitmap.Save(arquivo, System.Drawing.Imaging.ImageFormat.Bmp)
                            bitmap.Dispose()

                            If Not IsNumeric(largura) Then largura = tabp.Width
                            If Not IsNumeric(altura) Then altura = tabp.Height


                        Else
                            Try

                                ' Names starting with "chart_" in any case are treated as chart
                                ' controls and exported through the chart's own image export. Any
                                ' other control is drawn into a 16-bit bitmap saved as JPEG.
                                If Mid(LCase(texto), 1, 6) = "chart_" Then
                                    Dim chartc As DevExpress.XtraCharts.ChartControl
                                    chartc = tabp.Controls(texto)
                                    arquivo = pastaprojeto + "\temp\" + sheetIndex + "_" + texto + ".png"
                                    chartc.ExportToImage(arquivo, System.Drawing.Imaging.ImageFormat.Bmp)

                                Else

                                    Dim bitmap As New Bitmap(tabp.Controls(texto).Width, tabp.Controls(texto).Height, System.Drawing.Imaging.PixelFormat.Format16bppRgb555)
                                    tabp.Controls(texto).DrawToBitmap(bitmap, tabp.Controls(texto).ClientRectangle)

                                    arquivo = pastaprojeto + "\temp\" + sheetIndex + "_" + texto + ".jpg"

                                    bitmap.Save(arquivo, System.Drawing.Imaging.ImageFormat.Jpeg)
                                    bitmap.Dispose()
                                End If

                                If Not IsNumeric(largura) Then largura = tabp.Controls(texto).Width
                                If Not IsNumeric(altura) Then altura = tabp.Controls(texto).Height

                            Catch ex As Exception
                                MessageBox.Show(Form.ActiveForm, ex.Message)
                                MessageBox.Show(Form.ActiveForm, "Atenção, erro ao exportar, aba: " + tabp.Name + " Objeto: " + texto + " Exportação abortada.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub

                            End Try

                        End If

                        ' ###########################
                        ' ### NOVA IMAGEM
                        ' ###########################

                        If CheckBox1.Checked = False Then

                            casoseq = linha.Cells("slide").Value

                            Dim paginaaux As String
                            paginaaux = "1"

                            If InStr(LCase(casoseq), "slide") > 0 Then
                                paginaaux = Mid(casoseq, 6)
                            Else
                                paginaaux = Trim(casoseq)
                            End If

                            If IsNumeric(paginaaux) Then
                                paginabase = CDbl(paginaaux) - 1

                            End If

                        End If

                        grupocomp = linha.Cells("grupo").Value
                        esquerda = linha.Cells("esquerda").Value
                        direita = linha.Cells("direita").Value

                        ' Non-numeric positions fall back to 0, the slide's top-left corner.
                        If Not IsNumeric(esquerda) Then esquerda = 0
                        If Not IsNumeric(direita) Then direita = 0

                        ' ###########################
                        ' ### INSERE LINHA
                        ' ###########################

                        Dim pictureInfo As Picture = Shape.CreatePicture()
                        Dim stream As Stream = New MemoryStream(File.ReadAllBytes(arquivo))
                        pictureInfo.FromStream(stream)

                        ' The "direita" cell supplies the top coordinate, matching its column
                        ' header.
                        Dim boundsInfo As RectangleF = New RectangleF(CSng(esquerda), CSng(direita), CSng(largura), CSng(altura))
                        pictureInfo.Bounds = boundsInfo

                        ' Without a template file, the picture goes straight into the new
                        ' document. For index 2 on a one-page document, pages are created until
                        ' there are three.
                        If Not File.Exists(modelo) Then

                            If paginabase > 0 Then
                                While doc.Pages.Count <= paginabase
                                    doc.CreatePage()
                                End While
                            End If

                            Try

                                doc.Pages(paginabase).Shapes.Add(pictureInfo)
                            Catch ex As Exception
                                MessageBox.Show(Form.ActiveForm, ex.Message + " (use a opção slides sequencias, neste caso)")
                            End Try

                        Else
                            ' With a template, pictures are queued by slide index and only applied
                            ' when exporter.Export runs after the loop.
                            exporter.Add(paginabase, pictureInfo)
                        End If

                        pictureInfo = Nothing
                        stream = Nothing


                        grava_log("pptx", "fim tabpage: ", Trim(ctp + 1), "")
                        ' The index advances after each picture. In sequential mode the next
                        ' picture lands on the next slide; otherwise the next row's slide value
                        ' replaces it.
                        paginabase += 1


                        ' After the increment this is the one-based number of the slide just
                        ' filled: a picture on index 2 shows 3.
                        status.Text = "Exportada aba " + Trim(paginabase)
                        Me.Show()

                    End If
                Next
                Me.Show()


                grava_log("pptx", "fase-5: ", "final...", "")


                ' Deleting first is required for the no-template branch, because
                ' FileMode.CreateNew throws if the file already exists.
                If File.Exists(nomeppt) Then File.Delete(nomeppt)

                If File.Exists(modelo) Then
                    Using fsModelo As New FileStream(modelo, FileMode.Open), fsSaida As New FileStream(nomeppt, FileMode.Create)
                        ' Reads the template and writes the result to the output path, with
                        ' DocumentCallBack adjusting page size and keywords.
                        exporter.Export(fsModelo, fsSaida, AddressOf DocumentCallBack)
                    End Using
                Else

                    Using fsSaida As New FileStream(nomeppt, FileMode.CreateNew, FileAccess.ReadWrite)
                        doc.Save(ExportType.Pptx, fsSaida)
                    End Using
                End If

                page = Nothing
                doc = Nothing
                exporter = Nothing

                GC.Collect()
                ' The form closes before the success message, so that message is shown with no
                ' owner.
                Me.Close()

                MsgBox("Exportado com sucesso!")

            End If

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "Ocorreu um erro ao exportar, repita a operação: " + ex.Message)
        End Try
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()

    End Sub

    Private Sub SelecionarCampoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarCampoToolStripMenuItem.Click
        fsellayout.ShowDialog()
    End Sub


    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
    End Sub
    ''' <summary>
    ''' Stores the slide size and combo text, then rewrites the mapping file, skipping rows with no
    ''' tab chosen.
    ''' </summary>
    Public Sub salvar()
        INI.INIWrite(sPath, projeto, "swidth", TextBox2.Text, False)
        INI.INIWrite(sPath, projeto, "sheight", TextBox3.Text, False)
        INI.INIWrite(sPath, projeto, "combochave", ComboBox1.Text, False)

        Dim sww As New StreamWriter(pastaprojeto + "\ppoint_" + projeto + ".ini", False)
        For Each linha As DataGridViewRow In GridView1.Rows
            If Trim(linha.Cells("aba").Value) <> "" Then

                ' The tab name column is not written; carrega_grid looks it up again. The group is
                ' written untrimmed and may contain commas, which the reader joins back into one
                ' field.
                sww.WriteLine(Trim(linha.Cells("aba").Value) + "," + Trim(linha.Cells("nomeaba").Value) + "," & linha.Cells("grupo").Value & "," & linha.Cells("slide").Value & "," & linha.Cells("esquerda").Value & "," & linha.Cells("direita").Value & "," & linha.Cells("largura").Value & "," & linha.Cells("altura").Value)
            End If

        Next
        ' Closing the writer flushes the file before the confirmation is shown.
        sww.Close()

        MessageBox.Show(Form.ActiveForm, "Projeto salvo!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
