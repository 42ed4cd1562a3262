' Lets the user map tab pages of the main form nform, or single controls on them, to places on
' PowerPoint slides, and exports those captures as a .pptx file. On load, settings come from an
' INI file, and the mapping rows come from a per-project ppoint_ file that salvar rewrites in the
' comma layout carrega_grid parses. exportar saves first, then walks the rows in slide order,
' switching and reloading the tab page each row needs. Each capture is rendered to an image in the
' temp folder and placed as a picture, either into a copy of the chosen template through
' ImageExporter or into a new Document.
Imports System.IO
Imports Arctorus.Documents.Pptx.Image
Imports Arctorus.Documents
Imports System
Imports System.Drawing
Imports DevExpress.XtraCharts
Public Class form_power
    ''' <summary>
    ''' Path of the settings INI, set from pconfig on load; every INIRead and INIWrite in this form
    ''' goes through it.
    ''' </summary>
    Dim sPath As String
    Dim chave As String = ""

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        exportar()
    End Sub
    Public Function DocumentCallBack(ByVal doc As Document) As Boolean
        'Configure document parameters here
        If IsNumeric(TextBox2.Text) And IsNumeric(TextBox3.Text) Then
            doc.PageSize.SizePx = New SizeF(TextBox2.Text, TextBox3.Text)
        End If
        doc.DocumentProperties.Keywords = "FenraVel"
        Return True
    End Function
    ''' <summary>
    ''' Label2 holds the output file and Label7 the template; the grid is built only when an output
    ''' path is already stored.
    ''' </summary>
    Private Sub fpower_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ingrav = False
            sPath = pconfig()
            Label2.Text = Trim(INIRead(sPath, projeto, "ppt"))
            Label7.Text = Trim(INIRead(sPath, projeto, "pptt"))
            ComboBox1.Text = Trim(INIRead(sPath, projeto, "combochave"))
            grava_log("exp ppt", "entrou", "", "")
            Dim lic As New Arctorus.Documents.License
            'defina o local do arquivo
            lic.SetLicense("arctorus.documents.FenraVel.lic")
            TextBox2.Text = Trim(INIRead(sPath, projeto, "swidth"))
            TextBox3.Text = Trim(INIRead(sPath, projeto, "sheight"))
            GridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            GridView1.AllowUserToOrderColumns = True
            grava_log("exp ppt", "antes de carregar", "", "")
            If Trim(Label2.Text) <> "" Then carrega_grid()
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Sub carrega_grid()
        Dim ppt As String = Label2.Text
        GridView1.AutoGenerateColumns = False
        GridView1.Rows.Clear()
        GridView1.Columns.Clear()
        Dim comboBoxColumn As New DataGridViewComboBoxColumn
        comboBoxColumn.HeaderText = "Aba"
        comboBoxColumn.Name = "aba"
        comboBoxColumn.Width = 120
        grava_log("exp ppt", "ao iniciar carregamento", "", "")
        ' A missing or non-numeric tabpages value gives 0, which becomes 1, so the Aba combo
        ' always offers at least Tabpage1.
        Dim nt As Integer = Val(INIRead(sPath, projeto, "tabpages", "", False, False))
        If nt = 0 Then nt = 1
        For pp = 1 To nt
            comboBoxColumn.Items.Add("Tabpage" + Trim(pp))
        Next
        GridView1.Columns.Add(comboBoxColumn)
        GridView1.Columns.Add("nomeabax", "Nome aba")
        GridView1.Columns.Add("nomeaba", "Componente (opcional)")
        GridView1.Columns.Add("grupo", "Grupo")
        GridView1.Columns.Add("slide", "Slide")
        GridView1.Columns("slide").ValueType = GetType(Integer)
        GridView1.Columns.Add("esquerda", "Posição esquerda(left)")
        GridView1.Columns.Add("direita", "Posição acima(top)")
        GridView1.Columns.Add("largura", "Largura(width)")
        GridView1.Columns.Add("altura", "Altura(height)")
        GridView1.Columns(1).Width = 250
        GridView1.Columns(2).Width = 150
        ' Outside "desenv" mode the whole grid is disabled, so the stored mapping can be exported
        ' but not edited here.
        If modo <> "desenv" Then
            GridView1.Enabled = False
        End If
        grava_log("exp ppt", "ao iniciar leitura", "", "")
        Dim arquivoppt As String = pastaprojeto + "\ppoint_" + projeto + ".ini"
        If File.Exists(arquivoppt) Then
            Dim objReader As New System.IO.StreamReader(arquivoppt, False)
            If File.Exists(arquivoppt) Then
                While objReader.Peek <> -1
                    Dim sv As String() = Split(objReader.ReadLine, ",")
                    ' A group cell listing several groups is saved with its commas: past eight
                    ' fields, those between the component and the last five are the group's.
                    If UBound(sv) > 7 Then sv = sv.Take(2).Concat({Join(sv.Skip(2).Take(UBound(sv) - 6).ToArray(), ",")}).Concat(sv.Skip(UBound(sv) - 4)).ToArray()
                    ' Takes the one character after the seven letters of "Tabpage", so "Tabpage3"
                    ' gives 3, used to read the page's display name from the tabpagesN key.
                    Dim np As Integer = Mid(sv(0), 8, 1)
                    Dim nompp As String = INIRead(sPath, projeto, "tabpages" & Trim(np), "", False, False)
                    ' The array follows the column order, with the INI display name inserted
                    ' second. A line with only seven fields has no height, so the width field is
                    ' reused as the height.
                    Dim rowArray As String() = {Trim(sv(0)), nompp, Trim(sv(1)), Trim(sv(2)), Trim(sv(3)), Trim(sv(4)), Trim(sv(5)), Trim(sv(6)), If(UBound(sv) >= 7, Trim(sv(7)), Trim(sv(6)))}
                    GridView1.Rows.Add(rowArray)
                End While
                objReader.Close()
            End If
            ' Rows are shown, and later exported, in order of the slide column.
            Me.GridView1.Sort(Me.GridView1.Columns("slide"), System.ComponentModel.ListSortDirection.Ascending)
            grava_log("exp ppt", "final da leitura", "", "")
        End If
    End Sub
    
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        open1.Filter = "PPTX File(*.pptx)|*.pptx|PPT File(*.ppt)|*.ppt"
        If open1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label2.Text = open1.FileName
            INIWrite(sPath, projeto, "ppt", Label2.Text, False)
            ' The grid is built only if it has no columns yet, so rows already on screen are kept.
            If GridView1.Columns.Count = 0 Then carrega_grid()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim myProcess As Process = New Process()
        myProcess.StartInfo.FileName = Label2.Text
        myProcess.Start()
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Open2.Filter = "PPTX File(*.pptx)|*.pptx|PPT File(*.ppt)|*.ppt|PPT Modelo File(*.potx)|*.potx"
        If Open2.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label7.Text = Open2.FileName
            INIWrite(sPath, projeto, "pptt", Label7.Text, False)
            ' carrega_grid clears the rows and rereads the saved file, so unsaved edits in the
            ' grid are replaced.
            carrega_grid()
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' With no template stored, exportar builds a new document instead of filling a template.
        Label7.Text = ""
        INIWrite(sPath, projeto, "pptt", Label7.Text, False)
    End Sub
    Sub exportar()
        Dim grupo As String = Trim(TextBox1.Text)
        Try
            ' Commits the cell being edited, so both salvar and the export loop see its value.
            GridView1.EndEdit()
            If Trim(Label2.Text) = "" Then
                Exit Sub
            End If
            Dim nomeppt As String = Label2.Text
            Dim npptt As String = Label7.Text
            ' Persisting first means the file matches what is exported; this also shows the
            ' "Projeto salvo!" message.
            salvar()
            Dim ns As Integer = 0
            ' -1 matches no tab index, so the first exported row always triggers a tab switch and
            ' reload.
            Dim nativ As Integer = -1
            If Directory.Exists(pastaprojeto & "\temp") = False Then Directory.CreateDirectory(pastaprojeto & "\temp")
            Dim Presentation1 As New Document()
            Dim pptExporter As New ImageExporter()
            Dim FirstPage As Page = Presentation1.FirstPage
            Me.GridView1.Sort(Me.GridView1.Columns("slide"), System.ComponentModel.ListSortDirection.Ascending)
            For Each rowVar As DataGridViewRow In GridView1.Rows
                ' Only without a template; the size is given in points here, unlike
                ' DocumentCallBack.
                If Trim(npptt) = "" AndAlso (IsNumeric(TextBox2.Text) And IsNumeric(TextBox3.Text)) Then
                    Presentation1.PageSize.SizePt = New SizeF(TextBox2.Text, TextBox3.Text)
                End If
                Dim achou As Boolean = False
                ' The row's group cell may list several comma-separated groups, each compared
                ' trimmed and exact: filter "g1" matches "g1, g2" but not "g10".
                If grupo <> "" Then
                    Dim sarr As String() = Split(Trim(rowVar.Cells("grupo").Value), ",")
                    For tg = 0 To UBound(sarr)
                        If grupo = Trim(sarr(tg)) Then
                            achou = True
                            Exit For
                        End If
                    Next
                End If
                ' With an empty filter, only selected rows are exported; with a filter, every row
                ' in that group is exported whatever the selection.
                If (rowVar.Selected = True And grupo = "") Or (grupo <> "" And achou = True) Then
                    Dim naba As String = rowVar.Cells("aba").Value
                    ' Everything after "Tabpage" is read here, so "Tabpage3" gives 3 and tab index
                    ' 2.
                    Dim nabaint As Integer = Mid(naba, 8)
                    ' Reload happens only when the tab differs from the previous row's. Since rows
                    ' are sorted by slide, rows alternating between tabs reload each time, and
                    ' each reload blocks the UI thread for four seconds.
                    If nativ <> nabaint - 1 Then
                        nform.TabControl1.SelectedTabPageIndex = nabaint - 1
                        tabp = nform.TabControl1.TabPages(nabaint - 1)
                        nativ = nform.TabControl1.SelectedTabPageIndex
                        grava_log("pptx", "inicio... tabpage: ", Trim(nativ + 1), "")
                        nform.carrega_sql("sim", "", "", False, "", "", "", False)
                        status.Text = "Exportando aba... " & tabp.Name
                        Threading.Thread.Sleep(4000)
                    End If
                    Dim obj As String = rowVar.Cells("nomeaba").Value
                    Dim fimg As String = ""
                    Dim w As String = rowVar.Cells("largura").Value
                    Dim h As String = rowVar.Cells("altura").Value

                    ' An empty component means the whole tab page is captured as a 32-bit BMP;
                    ' width and height default to the page's size.
                    If Trim(obj) = "" Then
                        Dim bm As New Bitmap(tabp.Width, tabp.Height, Drawing.Imaging.PixelFormat.Format32bppArgb)
                        tabp.DrawToBitmap(bm, tabp.ClientRectangle)
                        fimg = pastaprojeto & "\temp\" & naba & ".bmp"
                        ' With the system's separator: Mono's libgdiplus takes the path as written.
                        bm.Save(Replace(fimg, "\", Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Bmp)
                        bm.Dispose()
                        If Not IsNumeric(w) Then
                            w = tabp.Width
                        End If
                        If Not IsNumeric(h) Then
                            h = tabp.Height
                        End If
                    Else
                        Try
                            ' Names starting with "chart_" in any case are taken as DevExpress
                            ' charts and exported by the chart itself. Other controls are drawn to
                            ' a 16-bit bitmap and saved as JPEG.
                            If Mid(LCase(obj), 1, 6) = "chart_" Then
                                Dim chart1 As DevExpress.XtraCharts.ChartControl
                                ' Controls(name) searches only the tab page's direct children; a
                                ' name not found there fails in this block and lands in the catch.
                                chart1 = tabp.Controls(obj)
                                fimg = pastaprojeto & "\temp\" & naba & "_" & obj & ".png"
                                chart1.ExportToImage(fimg, Drawing.Imaging.ImageFormat.Bmp)
                            Else
                                Dim bm As New Bitmap(tabp.Controls(obj).Width, tabp.Controls(obj).Height, Drawing.Imaging.PixelFormat.Format16bppRgb555)
                                tabp.Controls(obj).DrawToBitmap(bm, tabp.Controls(obj).ClientRectangle)
                                fimg = pastaprojeto & "\temp\" & naba & "_" & obj & ".jpg"
                                bm.Save(Replace(fimg, "\", Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
                                bm.Dispose()
                            End If
                            If Not IsNumeric(w) Then
                                w = tabp.Controls(obj).Width
                            End If
                            If Not IsNumeric(h) Then
                                h = tabp.Controls(obj).Height
                            End If
                        Catch ex As Exception
                            MessageBox.Show(Form.ActiveForm, ex.Message)
                            MessageBox.Show(Form.ActiveForm, "Atenção, erro ao exportar, aba: " & tabp.Name & " Objeto: " & obj & " Exportação abortada.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Exit Sub
                        End Try
                    End If
                    ' When CheckBox1 is unchecked, the slide cell sets the zero-based slide.
                    ' "Slide3" and "3" both give ns = 2, and a non-numeric cell keeps the running
                    ' ns. When it is checked, ns only counts up from 0, one slide per exported
                    ' row.
                    If CheckBox1.Checked = False Then
                        Dim snumslide As String = rowVar.Cells("slide").Value
                        Dim sslide As String = "1"
                        If InStr(LCase(snumslide), "slide") > 0 Then
                            sslide = Mid(snumslide, 6)
                        Else
                            sslide = Trim(snumslide)
                        End If
                        If IsNumeric(sslide) Then
                            ns = CDbl(sslide) - 1
                        End If
                    End If
                    Dim ngrupo As String = rowVar.Cells("grupo").Value
                    Dim nesq As String = rowVar.Cells("esquerda").Value
                    Dim dir As String = rowVar.Cells("direita").Value
                    ' Missing or non-numeric left and top values place the picture at 0.
                    If Not IsNumeric(nesq) Then nesq = 0
                    If Not IsNumeric(dir) Then dir = 0
                    Dim pic2 As Arctorus.Documents.Picture = Arctorus.Documents.Shape.CreatePicture()
                    ' The image is read fully into memory, so the picture does not depend on the
                    ' temp file staying open.
                    Dim streamimg As New System.IO.MemoryStream(File.ReadAllBytes(fimg))
                    pic2.FromStream(streamimg)
                    Dim rec As New RectangleF(nesq, dir, w, h)
                    pic2.Bounds = rec
                    ' Without a template, pages are created until index ns exists; for ns = 2 and
                    ' one page, two more are added. ns = 0 uses the document's first page. A
                    ' failed add only shows a message, and the loop goes on.
                    If File.Exists(npptt) = False Then
                        If ns > 0 Then
                            While Presentation1.Pages.Count <= ns
                                Presentation1.CreatePage()
                            End While
                        End If
                        Try
                            Presentation1.Pages(ns).Shapes.Add(pic2)
                        Catch ex As Exception
                            MessageBox.Show(Form.ActiveForm, ex.Message & " (use a opção slides sequencias, neste caso)")
                        End Try
                    Else
                        ' With a template, the picture is queued under its slide index and only
                        ' written when Export runs.
                        pptExporter.Add(ns, pic2)
                    End If
                    pic2 = Nothing
                    streamimg = Nothing
                    grava_log("pptx", "fim tabpage: ", Trim(nativ + 1), "")
                    ' Advancing after every row is what gives consecutive slides when CheckBox1 is
                    ' checked; otherwise the next row's slide cell overrides it.
                    ns += 1
                    status.Text = "Exportada aba " & Trim(ns)
                    Me.Show()
                End If
            Next
            Me.Show()
            grava_log("pptx", "fase-5: ", "final...", "")
            ' The old output must be removed because the new-document branch opens it with
            ' CreateNew, which fails if the file exists.
            If File.Exists(nomeppt) Then
                File.Delete(nomeppt)
            End If
            If File.Exists(npptt) Then
                ' The template is read and the result written to the output path, with
                ' DocumentCallBack adjusting the document during the export.
                Using fsModelo As New System.IO.FileStream(npptt, System.IO.FileMode.Open), fsSaida As New System.IO.FileStream(nomeppt, System.IO.FileMode.Create)
                    pptExporter.Export(fsModelo, fsSaida, AddressOf DocumentCallBack)
                End Using
            Else
                Using fsSaida As New System.IO.FileStream(nomeppt, System.IO.FileMode.CreateNew, System.IO.FileAccess.ReadWrite)
                    Presentation1.Save(ExportType.Pptx, fsSaida)
                End Using
            End If
            Presentation1 = Nothing
            pptExporter = Nothing
            GC.Collect()
            ' The form closes before the success message, so that message has no owner form.
            Me.Close()
            MsgBox("Exportado com sucesso!")
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "Ocorreu um erro ao exportar, repita a operação: " & ex.Message)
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
    ''' Stores page size and key combo in the INI, then rewrites the mapping file with eight fields
    ''' per row: aba, component, group, slide, left, top, width, height. Rows without an Aba, such
    ''' as the empty new-row line, are skipped. The tab's display name is not stored, since
    ''' carrega_grid rereads it from the INI.
    ''' </summary>
    Sub salvar()
        INIWrite(sPath, projeto, "swidth", TextBox2.Text, False)
        INIWrite(sPath, projeto, "sheight", TextBox3.Text, False)
        INIWrite(sPath, projeto, "combochave", ComboBox1.Text, False)
        Dim objWriter2 As New System.IO.StreamWriter(pastaprojeto & "\ppoint_" & projeto & ".ini", False)
        For Each rowVar As DataGridViewRow In GridView1.Rows
            If Trim(rowVar.Cells("aba").Value) <> "" Then
                ' The group is written untrimmed and may contain commas, giving more than eight
                ' fields; carrega_grid rejoins those into one group cell.
                objWriter2.WriteLine(Trim(rowVar.Cells("aba").Value) & "," & Trim(rowVar.Cells("nomeaba").Value) & "," & rowVar.Cells("grupo").Value & "," & rowVar.Cells("slide").Value & "," & rowVar.Cells("esquerda").Value & "," & rowVar.Cells("direita").Value & "," & rowVar.Cells("largura").Value & "," & rowVar.Cells("altura").Value)
            End If
        Next
        objWriter2.Close()
        MessageBox.Show(Form.ActiveForm, "Projeto salvo!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
