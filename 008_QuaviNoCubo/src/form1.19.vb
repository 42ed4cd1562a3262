' Builds the form's tab strip from per-project INI settings and handles several designer
' context-menu actions. carrega_tabpages works out which configured tabs the logged-in user may
' see, using a user table or INI lists. It creates or reuses a page for each allowed tab and
' styles it, then applies header colours, collapsed tab groups, filter-form visibility and hidden
' pages. The four alignment handlers store the header position that carrega_tabpages reads back on
' the next load. The remaining handlers change a chart series colour, open the transparency dialog
' and swap a picture box's image, recording each choice in INI files.
Imports System.IO
Imports DevExpress.XtraCharts
Imports DevExpress.XtraTab

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passing xx = -1 loads every configured tab, and any other value loads only tab xx. emcarga
    ''' is set on entry and checked there, so once a full load has run a later full load is skipped,
    ''' while a single-tab call always proceeds.
    ''' </summary>
    Sub carrega_tabpages(Optional ByVal xx As Integer = -1)
        If emcarga And xx = -1 Then Exit Sub
        emcarga = True
        ' The value comes from what the alignment menu handlers below write, so it must match
        ' their exact words. Any other or missing value leaves HeaderLocation unchanged.
        Dim aux As String = Trim(LCase(INIRead(pconfig(), projeto, "alinhar")))
        Select Case aux
            Case "topo"
                TabControl1.HeaderLocation = TabHeaderLocation.Top
            Case "esquerda"
                TabControl1.HeaderLocation = TabHeaderLocation.Left
            Case "direita"
                TabControl1.HeaderLocation = TabHeaderLocation.Right
            Case "rodapé"
                TabControl1.HeaderLocation = TabHeaderLocation.Bottom
        End Select
        Dim usuarios As String = ""
        Dim arrusuarios
        Form_tabpages.ComboBox1.Items.Clear()
        Form_tabpages.ComboBox1.Items.Add("Mesma tabpage")
        ' The stored text is converted implicitly to Boolean, and the "False" default keeps the
        ' grouped-tabs section off when the key is absent.
        Dim modoresumido As Boolean = Trim(INIRead(spath, projeto, "modoresumido", "False"))
        Dim numt As Integer = Val(INIRead(spath, projeto, "tabpages"))
        ' Val returns 0 for a missing or non-numeric count, so at least tab 1 is always processed.
        If numt = 0 Then numt = 1
        Dim vnt, vntreal As Integer
        Dim vtu As String = ""
        vnt = 0
        vntreal = 1
        Dim vfinal As Integer = numt
        ' For a single-tab load the loop runs once, with both bounds set to xx.
        If xx <> -1 Then
            vntreal = xx
            vfinal = xx
        End If

        For vrownum = vntreal To vfinal
            Dim posso As Boolean = False
            usuarios = ""
            ' With no login active every tab is allowed. With a login, the "<LoginName>_tabas"
            ' flag grants all tabs; otherwise the user must appear in the tab's user list.
            If blogin Or Trim(xlogin) <> "" Then
                If Trim(INIRead(spath, projeto, LoginName + "_tabas")) = "True" Then
                    posso = True
                Else
                    sqlup = INIRead(spath1, "section", "sqlup") 'usuarios
                    If Trim(sqlup) <> "" Then

                        'ver antes se tem tabelas de autorização

                        Dim vxsql As String
                        Dim dbconex As Object
                        ' Quotes in projeto are doubled so the SQL literal stays closed; vrownum
                        ' is a number and needs no escaping.
                        vxsql = "Select * from " & sqlup & " where tabpages='" & Trim(vrownum) & "' and projeto='" & Replace(projeto, "'", "''") & "'"
                        dbconex = oconexao(conexaou, "", tipou, "")
                        Dim oDataRead As Object = ExecutaSQLDataReader(vxsql, conexaou, tipou, False, dbconex)
                        ' Only the first matching row's usuarios column is used; with no row the
                        ' list stays empty and the tab is denied.
                        If oDataRead.read() Then
                            usuarios = oDataRead("usuarios")
                        End If
                        oDataRead.close()
                        dbconex.close()

                    Else
                        usuarios = Trim(INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_usuarios"))
                        ' The project settings and the tab editor keep the list in pconfigp.
                        If usuarios = "" Then usuarios = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(vrownum) & "_usuarios"))
                    End If

                    If Trim(usuarios) <> "" Then
                        ' The list is comma-separated and each entry is trimmed before comparison,
                        ' so "ana, joao" matches a login of "joao".
                        arrusuarios = Split(usuarios, ",")
                        For ipipt = 0 To UBound(arrusuarios)
                            If Trim(arrusuarios(ipipt)) = Trim(LoginName) Then
                                posso = True
                                Exit For
                            End If
                        Next
                    End If
                End If
            Else
                posso = True
            End If

            ' A drill-down tab is never shown by this loader, even for a user who would otherwise
            ' be allowed it.
            If Trim(INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_drilldown")) = "Sim" Then
                posso = False
            End If

            Dim vtu1 As String = INIRead(spath, projeto, "tabpages" & Trim(vrownum))
            ' The configured title is stored for every tab number, allowed or not.
            vnometab(vrownum) = vtu1
            If posso = True Then

                ' vnt counts only allowed tabs, so the combo numbering can differ from config
                ' numbers: if tab 2 is denied, config tab 3 is listed as "Tabpage2".
                vnt = vnt + 1
                Form_tabpages.ComboBox1.Items.Add("Tabpage" & Trim(vnt))
                'carrega valores salvos para edição aqui...
                Dim tcor As String = INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_backcolor")

                Dim ptabtitulo As String = ""
                ' A title containing "select" in any case is run as a scalar SQL query, and its
                ' result, passed through repq and repc, becomes the tab title.
                If InStr(LCase(vtu1), "select") = 0 Then
                    ptabtitulo = vtu1
                Else
                    ptabtitulo = repc(repq(ExecutaSQLScalar(vtu1, xstring(""), "", "", Nothing)), "")
                End If
                If Trim(INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_pnome")) = "True" Then
                    ptabtitulo = ""
                End If
                ' In a full load the first allowed tab reuses the existing page 0, and every later
                ' tab, or any single-tab load, appends a page. The page being configured is
                ' therefore always the last one, hence the repeated Count - 1.
                If vnt > 1 Or xx >= 0 Then
                    Dim t3 As New DevExpress.XtraTab.XtraTabPage
                    t3.Text = ptabtitulo
                    TabControl1.TabPages.Add(t3)
                Else
                    TabControl1.TabPages.Item(0).Text = ptabtitulo
                End If

                Dim tabicone As String = INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_icone")
                Dim tabiw As String = INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_iconew")
                Dim tabih As String = INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_iconeh")
                ' A missing or non-numeric icon size falls back to 15 by 15 pixels.
                If IsNumeric(tabiw) = False Then tabiw = "15"
                If IsNumeric(tabih) = False Then tabih = "15"
                ' The icon is looked up in the project's TXTs folder and scaled onto a bitmap of
                ' the configured size.
                If Trim(tabicone) <> "" And File.Exists(pastaprojeto & "\TXTs\" & tabicone) Then
                    Dim bmp As Image = New Bitmap(pastaprojeto & "\TXTs\" & tabicone)
                    Dim bmp_output As Bitmap = New Bitmap(CInt(tabiw), CInt(tabih))
                    Dim g As Graphics = Graphics.FromImage(bmp_output)
                    g.DrawImage(bmp, 0, 0, bmp_output.Width + 1, bmp_output.Height + 1)
                    g.Dispose()
                    bmp.Dispose()
                    TabControl1.TabPages(TabControl1.TabPages.Count - 1).Image = bmp_output
                    ' The text is cleared for an icon-only tab only when an icon was actually
                    ' loaded.
                    If Trim(INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_sicone")) = "True" Then
                        TabControl1.TabPages(TabControl1.TabPages.Count - 1).Text = ""
                    End If
                End If
                If modo = "desenv" Then
                    If TabControl1.TabPages.Count > 0 Then
                        AddHandler TabControl1.TabPages(TabControl1.TabPages.Count - 1).DragEnter, AddressOf TabPage1_DragEnter
                        AddHandler TabControl1.TabPages(TabControl1.TabPages.Count - 1).DragDrop, AddressOf TabPage1_DragDrop
                        TabControl1.TabPages(TabControl1.TabPages.Count - 1).AllowDrop = True
                        ' In design mode the page is named by its config number, not by the vnt
                        ' count used in the combo.
                        TabControl1.TabPages(TabControl1.TabPages.Count - 1).Name = "Tabpage" & Trim(vrownum)
                    End If
                End If
                ' Any styling failure is swallowed so one bad colour or image does not stop the
                ' remaining tabs from loading.
                Try
                    TabControl1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Style3D
                    TabControl1.LookAndFeel.UseDefaultLookAndFeel = False

                    Dim tcorimg As String = INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_fundo")
                    If File.Exists(tcorimg) And Trim(tcorimg) <> "" Then
                        ' A "_back" flag of True hides the background image only in design mode;
                        ' at run time the image is always applied.
                        If Trim(INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_back")) <> "True" Or modo <> "desenv" Then
                            TabControl1.TabPages(TabControl1.TabPages.Count - 1).BackColor = Nothing
                            ' Only tab 1's image is set, because PageClient.Image belongs to the
                            ' whole control rather than to one page.
                            If vrownum = 1 Then
                                TabControl1.AppearancePage.PageClient.Image = Image.FromFile(tcorimg)
                            End If

                            ' A "_stret" value of True gives ImageLayout.None; any other value
                            ' gives Stretch.
                            If Trim(INIRead(spath, projeto, "tabpages" & Trim(vrownum) & "_stret")) <> "True" Then
                                TabControl1.TabPages(TabControl1.TabPages.Count - 1).BackgroundImageLayout = ImageLayout.Stretch
                            Else
                                TabControl1.TabPages(TabControl1.TabPages.Count - 1).BackgroundImageLayout = ImageLayout.None
                            End If
                        End If
                    Else
                        If vrownum = 1 Then TabControl1.AppearancePage.PageClient.Image = Nothing
                        ' The colour is first read as hex after a "#" prefix ("FF0000" gives red);
                        ' text such as "Red" makes FromHtml throw and is then resolved as a named
                        ' colour.
                        If Trim(tcor) <> "" Then
                            Try
                                TabControl1.TabPages(TabControl1.TabPages.Count - 1).BackColor = ColorTranslator.FromHtml("#" & tcor)
                            Catch ex As Exception
                                TabControl1.TabPages(TabControl1.TabPages.Count - 1).BackColor = Color.FromName(tcor)
                            End Try
                        End If

                    End If
                Catch ex As Exception

                End Try

                If modo = "desenv" Then
                    'aba
                    idioma(ContextMenuStrip5_tabp, gtela)
                    TabControl1.TabPages(TabControl1.TabPages.Count - 1).ContextMenuStrip = ContextMenuStrip5_tabp
                End If
                If modo <> "desenv" Then
                    ToolStripMenuItem13.Visible = False
                End If

                ' Habilitar barras de rolagem horizontal e vertical
                TabControl1.TabPages(TabControl1.TabPages.Count - 1).AutoScroll = True
                TabControl1.TabPages(TabControl1.TabPages.Count - 1).VerticalScroll.SmallChange = 20

                ' A header.jpg in the project folder replaces the control-wide page image set
                ' above, for every allowed tab.
                If File.Exists(pastaprojeto & "\" & "header.jpg") Then
                    TabControl1.AppearancePage.PageClient.Image = Image.FromFile(pastaprojeto & "\" & "header.jpg")
                    TabControl1.TabPages(TabControl1.TabPages.Count - 1).BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                End If

            End If
        Next


        ' The key uses the page position plus one, so when tabs were denied a header colour is
        ' read from the config number matching the position, not the tab's own number.
        For xi = 0 To TabControl1.TabPages.Count - 1

            Dim tpkey As String = "tabpages" & Trim(xi + 1)
            Dim tcor As String = INIRead(spath, projeto, tpkey & "_headerbackcolor")
            If Trim(tcor) <> "" Then

                Try
                    TabControl1.TabPages(xi).Appearance.Header.BackColor = ColorTranslator.FromHtml("#" & tcor)
                    TabControl1.TabPages(xi).Appearance.HeaderActive.BackColor = ColorTranslator.FromHtml("#" & tcor)
                Catch ex As Exception
                    TabControl1.TabPages(xi).Appearance.Header.BackColor = Color.FromName(tcor)
                    TabControl1.TabPages(xi).Appearance.HeaderActive.BackColor = Color.FromName(tcor)
                End Try

            End If
        Next

        If vnt = 0 Then
            vtu = "nao"
        End If
        ' vnenhuma is cleared on each run and set only when the user ends up with no tab.
        vnenhuma = False

        If vtu = "nao" Then

            ' With more than one page, page 1 is selected and removed. Otherwise the whole control
            ' is hidden, the user is told no tab is authorised, and the rest of the loading is
            ' skipped.
            If TabControl1.TabPages.Count > 1 Then
                TabControl1.SelectedTabPageIndex = 1
                TabControl1.TabPages.Remove(TabControl1.TabPages.Item(1))
            Else
                TabControl1.Visible = False
                vnenhuma = True
                MessageBox.Show(acha_idioma("Atenção, usuário não possui ABA autorizada!", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        ' grupos.ini lists one group name per line, and each group's "<name>.ini" holds, on its
        ' first line, a comma-separated list of tabs. The first tab that acha_tabi finds stays
        ' visible and the rest are hidden: for "A,B,C" with all found, B and C are hidden. A
        ' negative index means not found and is skipped without counting.
        If modoresumido Then

            ExpandirGrupoAbasToolStripMenuItem.Visible = True
            RetrairGrupoDeAbasToolStripMenuItem.Visible = True

            Dim pathgrupo = pastaprojeto & "\" & pasta & "\grupos.ini"
            If File.Exists(pathgrupo) Then

                Dim sr As StreamReader = New StreamReader(pathgrupo)

                While sr.Peek() <> -1
                    Dim nomegrupo As String = sr.ReadLine()
                    Dim nomearq As String = pastaprojeto & "\" & pasta & "\" & nomegrupo & ".ini"
                    If File.Exists(nomearq) Then

                        Dim str As StreamReader = New StreamReader(nomearq)
                        Dim linhas() As String
                        Dim linha As String
                        linha = str.ReadLine()

                        str.Close()
                        Dim iinval As Integer = 0
                        linhas = Split(linha, ",")
                        For ilocd = 0 To UBound(linhas)
                            Dim tabi As Integer = acha_tabi(linhas(ilocd).ToString)
                            If tabi >= 0 Then
                                If iinval > 0 Then
                                    TabControl1.TabPages(tabi).PageVisible = False
                                End If
                                iinval = iinval + 1
                            End If
                        Next

                    End If
                End While

                sr.Close()
            End If

        End If

        ' The selected tab's position plus one is used as its config number to hide the end-date
        ' or all period controls on the filter form. This happens unless mfiltro is True outside
        ' design mode.
        If Trim(INIRead(spath, projeto, "mfiltro")) <> "True" Or modo = "desenv" Then
            If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(TabControl1.SelectedTabPageIndex + 1)) & "_pfinal")) = "True" Then
                Form_tfiltro.ListBox2.Visible = False
                Form_tfiltro.pick2.Visible = False
                Form_tfiltro.Label2.Visible = False
            End If
            If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(TabControl1.SelectedTabPageIndex + 1)) & "_pinicial")) = "True" Then
                Form_tfiltro.ListBox1.Visible = False
                Form_tfiltro.pick1.Visible = False
                Form_tfiltro.pick2.Visible = False
                Form_tfiltro.ListBox2.Visible = False
                Form_tfiltro.Label1.Visible = False
                Form_tfiltro.Label2.Visible = False
                Form_tfiltro.ComboBox1.Visible = False
            End If

        End If

        For xxj = 1 To TabControl1.TabPages.Count
            ' The section name is the page's visible text, so a page whose title was cleared is
            ' looked up under an empty section.
            If INIRead(spath, TabControl1.TabPages(xxj - 1).Text, "invisivel") = "sim" Then
                TabControl1.TabPages(xxj - 1).PageVisible = False
            End If
        Next
        ' The selected page's header is made bold using the default appearance font's name and
        ' size.
        TabControl1.TabPages(TabControl1.SelectedTabPageIndex).Appearance.Header.Font = New Font(DevExpress.Utils.AppearanceObject.DefaultFont.Name, DevExpress.Utils.AppearanceObject.DefaultFont.Size, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Each alignment handler applies the position at once and saves the word that carrega_tabpages
    ''' maps back to the same position on the next load.
    ''' </summary>
    Private Sub TopoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles TopoToolStripMenuItem.Click
        TabControl1.HeaderLocation = TabHeaderLocation.Top
        INIWrite(pconfig(), projeto, "alinhar", "topo")
    End Sub

    Private Sub EsquerdaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsquerdaToolStripMenuItem.Click
        TabControl1.HeaderLocation = TabHeaderLocation.Left
        INIWrite(pconfig(), projeto, "alinhar", "esquerda")
    End Sub

    Private Sub DireitaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DireitaToolStripMenuItem.Click
        TabControl1.HeaderLocation = TabHeaderLocation.Right
        INIWrite(pconfig(), projeto, "alinhar", "direita")
    End Sub
    Private Sub RodapéToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RodapéToolStripMenuItem.Click
        TabControl1.HeaderLocation = TabHeaderLocation.Bottom
        INIWrite(pconfig(), projeto, "alinhar", "rodapé")
    End Sub

    ''' <summary>
    ''' rightcontrol is treated as the chart whose series colour is changed. The series is found
    ''' from the first dtv row whose valor is the -999999 marker.
    ''' </summary>
    Private Sub SelecionarCorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarCorToolStripMenuItem.Click
        gaugexch = rightcontrol
        Dim vnvar1 As String = ""
        For indice = 0 To dtv.Rows.Count - 1
            If dtv.Rows(indice).Item("valor") = -999999 Then
                If gaugexch.Series.Count = 1 Then
                    ' With a single series the name is the variavel text from its third character
                    ' on, so "xxVendas" gives "Vendas"; otherwise the variavel1 column is used.
                    vnvar1 = Mid(dtv.Rows(indice).Item("variavel"), 3)  'segundo v1 atribui v10  mas v1=-999999
                Else
                    vnvar1 = dtv.Rows(indice).Item("variavel1")
                End If
                Exit For
            End If
        Next

        If Trim(vnvar1) <> "" Then
            ' Colours are stored per chart and series in vpath, under the section "<chart
            ' name>_<series>".
            Dim vvcor As String = INIRead(vpath, gaugexch.Name & "_" & vnvar1, "color")

            Dim nomegrafico As String
            If vvcor <> "" Then
                ' The dialog is preset with the stored colour, read as hex and then as a colour
                ' name. If neither parses, the dialog keeps its previous colour.
                Try
                    ColorDialog1.Color = ColorTranslator.FromHtml("#" & vvcor)
                Catch ex As Exception
                    Try
                        ColorDialog1.Color = Color.FromName(vvcor)
                    Catch ex8 As Exception

                    End Try
                End Try
            End If

            nomegrafico = gaugexch.Name
            Dim dialogResult As DialogResult = ColorDialog1.ShowDialog()
            If dialogResult = DialogResult.OK Then
                ' The chosen colour's Name is saved and the chart is redrawn through load_chart so
                ' the new colour shows immediately.
                INIWrite(vpath, nomegrafico & "_" & vnvar1, "color", ColorDialog1.Color.Name)
                load_chart(gaugexch, Nothing, True, "", "", "", "", "", "", "")
            End If

        End If

    End Sub
    ''' <summary>
    ''' The result is a new bitmap of the same size in which Matrix33 scales each pixel's alpha: 0.5
    ''' halves the opacity, 1 leaves it unchanged and 0 makes it fully transparent. The input image
    ''' is left as it is.
    ''' </summary>
    Public Shared Function GetImgTransparent(ByVal img As Image, ByVal transp As Single) As Image
        Dim bmpTransp As Bitmap = New Bitmap(img.Width, img.Height)
        Dim graph As Graphics = Graphics.FromImage(bmpTransp)
        Dim matriz As Imaging.ColorMatrix = New Imaging.ColorMatrix
        Dim attx As Imaging.ImageAttributes = New Imaging.ImageAttributes()

        matriz.Matrix33 = transp

        attx.SetColorMatrix(matriz, Imaging.ColorMatrixFlag.Default, Imaging.ColorAdjustType.Bitmap)

        graph.DrawImage(img, New Rectangle(0, 0, bmpTransp.Width, bmpTransp.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, attx)


        ' Mono's libgdiplus makes no 64bpp bitmap (NotImplemented): 32bpp.
        Dim bmpp As Bitmap = New Bitmap(tabp.Width, tabp.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        tabp.DrawToBitmap(bmpp, tabp.ClientRectangle)

        attx.Dispose()
        graph.Dispose()

        Return bmpTransp
    End Function

    Private Sub TransparênciaFundoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransparênciaFundoToolStripMenuItem.Click
        ' The transparency dialog opens only when tabp has a background image; otherwise the click
        ' does nothing.
        If tabp.BackgroundImage IsNot Nothing Then
            form_transparencia.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' rightcontrol is treated as a PictureBox. The chosen file is copied into the project folder
    ''' and its name is recorded under the control's section, key "imagem", in the INI file at
    ''' vpathf(0).
    ''' </summary>
    Private Sub AlterarImagemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlterarImagemToolStripMenuItem.Click

        Try
            Dim varq As String = vpathf(0)

            Dim xc As PictureBox = rightcontrol

            Open1.FileName = "*.bmp; *.jpg; *.png"
            Open1.ShowDialog()

            Dim arqimagem As String = Open1.SafeFileName

            ' A name clash in the project folder inserts "_1" before the first dot, so "logo.png"
            ' becomes "logo_1.png" and "a.b.png" becomes "a_1.b.png". Picking the same name again
            ' overwrites that "_1" file.
            If File.Exists(pastaprojeto & "\" & Open1.SafeFileName) Then
                Dim ixn = InStr(Open1.SafeFileName, ".")
                If ixn > 0 Then
                    arqimagem = Mid(Open1.SafeFileName, 1, ixn - 1) & "_1." & Mid(Open1.SafeFileName, ixn + 1)
                End If
            End If


            ' A failed copy is ignored, so the picture still loads from the original path and the
            ' INI still records the copy's name.
            Try
                File.Copy(Open1.FileName, pastaprojeto & "\" & arqimagem, True)
            Catch ex As Exception

            End Try


            xc.Load(Open1.FileName)
            INIWrite(varq, xc.Name, "imagem", arqimagem)
        Catch ex As Exception
            ' Any other failure, including rightcontrol not being a PictureBox, is reported in a
            ' message box over the active form.
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try

    End Sub


End Class
