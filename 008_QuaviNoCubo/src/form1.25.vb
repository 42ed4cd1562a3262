' Applies each tab page's stored settings when the user switches tabs, and holds a few helpers
' used by the tab and filter screens. The settings come from the project INI file under keys
' "tabpagesN_…", where N is the 1-based page index. The tab-change handler applies them in a fixed
' order: header font, context menus, sound, background image or colour, window size, filter form
' visibility, and finally a data reload through carrega_sql. Shared state ties the pieces
' together: tabp holds the current page, emcargap is set on every handled tab change and cleared
' by hovering the exit item, and iniciando is True only while carrega_sql runs. existe, fflagv and
' primeira are standalone checks and string helpers, and atualiza_dados is the reload path used
' outside tab changes.
Imports System.IO
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires on every tab switch. In e-mail or alert runs (the command line holds "enviaemail" or
    ''' "alerta:", or tag is "email") the whole setup is skipped, so no page settings are applied
    ''' and no data is loaded.
    ''' </summary>
    Private Sub TabControl1_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles TabControl1.SelectedPageChanged
        If Not (InStr(commandline, "enviaemail") > 0 Or InStr(commandline, "alerta:") > 0 Or tag = "email") Then
            ' The index is -1 when no page is selected, and every page lookup below depends on a
            ' valid index.
            If TabControl1.SelectedTabPageIndex <> -1 Then
                ' Bolds the selected page's header. Nothing in this handler sets a regular font
                ' back on the page that was left.
                TabControl1.TabPages(TabControl1.SelectedTabPageIndex).Appearance.Header.Font = New Font(AppearanceObject.DefaultFont.Name, AppearanceObject.DefaultFont.Size, FontStyle.Bold)
                emcargap = True

                ' tabp is shared state: later steps and existe read it to know which page is
                ' current.
                tabp = TabControl1.TabPages(TabControl1.SelectedTabPageIndex)

                If modo = "desenv" Then
                    idioma(ContextMenuStrip5_tabp, gtela)
                    tabp.ContextMenuStrip = ContextMenuStrip5_tabp
                End If

                Dim cwww As String
                cwww = Trim(INIRead(spath, projeto, "wav", "", False, False))
                If File.Exists(cwww) Then My.Computer.Audio.Play(cwww)

                Try
                    Dim retorno As String
                    ' The key is built from the 1-based position, so selected index 0 reads
                    ' "tabpages1_stret". "nao" or a blank value unchecks the item, any other text
                    ' checks it, and a failing read also unchecks it.
                    retorno = INIRead(spath, projeto, "tabpages" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "_stret", "", False, False)
                    If retorno = "nao" Or Trim(retorno) = "" Then
                        EsticarToolStripMenuItem.Checked = False
                    Else
                        EsticarToolStripMenuItem.Checked = True

                    End If
                Catch ex As Exception
                    EsticarToolStripMenuItem.Checked = False
                End Try

                ' A checked item gives ImageLayout.None and an unchecked one gives Stretch. When a
                ' background image is found further down, this layout is set again from the
                ' "_stret" key.
                If EsticarToolStripMenuItem.Checked = True Then
                    TabControl1.TabPages(TabControl1.SelectedTabPageIndex).BackgroundImageLayout = ImageLayout.None
                Else
                    TabControl1.TabPages(TabControl1.SelectedTabPageIndex).BackgroundImageLayout = ImageLayout.Stretch
                End If


                '****relaciona os menus como form filha
                If tabp.Controls.Item("form_ccubex") IsNot Nothing Then
                    ' Pages that host a control named form_ccubex get the BI menu in design mode.
                    ' Outside design mode both the page menu and the tab control menu are removed.
                    If modo = "desenv" Then
                        idioma(ContextMenuStrip8bii, "BI")
                        tabp.ContextMenuStrip = ContextMenuStrip8bii
                    Else
                        tabp.ContextMenuStrip = Nothing
                        TabControl1.ContextMenuStrip = Nothing
                    End If
                End If
                ' The editing menu items are shown only in design mode and only when the page
                ' already holds controls.
                If modo = "desenv" And tabp.Controls.Count > 0 Then
                    Try
                        NavBarControl1.Enabled = True
                        RenomearToolStripMenuItem.Visible = True
                        CorDeFundoToolStripMenuItem.Visible = True
                        EsticarToolStripMenuItem.Visible = True
                        TransparênciaFundoToolStripMenuItem.Visible = True
                    Catch es As Exception
                    End Try
                End If


                Try
                    Dim nomeimg, ncolor As String
                    ' The image path and the colour code are read together. The image takes
                    ' priority, and the colour is used only when no image file exists.
                    nomeimg = INIRead(spath, projeto, "tabpages" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "_fundo", "", False, False)
                    ncolor = INIRead(spath, projeto, "tabpages" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "_backcolor", "", False, False)
                    If File.Exists(nomeimg) And Trim(nomeimg) <> "" Then
                        ' At runtime a found image is always applied. In design mode a "_back"
                        ' value of "True" suppresses it and clears the page client image instead.
                        If Trim(INIRead(spath, projeto, "tabpages" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "_back", "", False, False)) <> "True" Or modo <> "desenv" Then
                            TabControl1.TabPages(TabControl1.SelectedTabPageIndex).BackColor = Nothing
                            ' The previous image is kept so it can be disposed after the new one
                            ' is assigned. Image.FromFile keeps its file open until the image is
                            ' disposed.
                            Dim imgant As Image = TabControl1.AppearancePage.PageClient.Image
                            TabControl1.AppearancePage.PageClient.Image = Image.FromFile(nomeimg)
                            If imgant IsNot Nothing Then imgant.Dispose()
                            ' Unlike the menu check above, only the exact text "True" selects
                            ' ImageLayout.None here. Anything else stretches the image.
                            If Trim(INIRead(spath, projeto, "tabpages" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "_stret", "", False, False)) <> "True" Then
                                TabControl1.TabPages(TabControl1.SelectedTabPageIndex).BackgroundImageLayout = ImageLayout.Stretch
                            Else
                                TabControl1.TabPages(TabControl1.SelectedTabPageIndex).BackgroundImageLayout = ImageLayout.None
                            End If

                        Else
                            TabControl1.AppearancePage.PageClient.Image = Nothing
                        End If
                    Else
                        TabControl1.AppearancePage.PageClient.Image = Nothing
                        If Trim(ncolor) <> "" Then
                            Try
                                ' The colour is first read as hex with "#" added, so "FF0000"
                                ' gives red. If that parse throws, the raw text is tried as a
                                ' colour name such as "Red".
                                TabControl1.TabPages(TabControl1.SelectedTabPageIndex).BackColor = ColorTranslator.FromHtml("#" + ncolor)
                            Catch ex As Exception
                                TabControl1.TabPages(TabControl1.SelectedTabPageIndex).BackColor = Color.FromName(ncolor)
                            End Try

                        End If
                    End If
                Catch ex As Exception
                End Try


                ' ==> AJUSTAR COMPONENTE AO FORMULÁRIO
                widthp = INIRead(spath, projeto, "widthp", "", False, False)
                ' A numeric widthp sets both the form and the tab control width. For example,
                ' "1200" makes both 1200 pixels wide.
                If Trim(widthp) <> "" And IsNumeric(widthp) Then
                    Me.Width = Val(widthp)

                    TableLayoutPanel1.Width = Me.Width
                    TabControl1.Dock = DockStyle.None
                    TabControl1.Width = Val(widthp)
                Else

                    ' Without a usable widthp the form is 70 pixels narrower than the working
                    ' area, so a 1920-pixel work area gives 1850.
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 70
                    TableLayoutPanel1.Width = Me.Width
                    TabControl1.Dock = DockStyle.None
                    ' widthp is blank or non-numeric here, and Val returns its leading digits or
                    ' 0. For example, Val("800px") is 800 and Val("") is 0.
                    TabControl1.Width = Val(widthp)
                End If
                heightp = INIRead(spath, projeto, "heightp", "", False, False)
                ' The same rule applies to height. With no usable value the form takes the full
                ' working-area height and the tab control height is left unchanged.
                If Trim(heightp) <> "" And IsNumeric(heightp) Then
                    Me.Height = Val(heightp)

                    TabControl1.Height = Val(heightp)
                Else
                    Me.Height = Screen.PrimaryScreen.WorkingArea.Height

                End If

                ' The window is reset to Normal first. Both branches below then maximize it, so
                ' the sizes set above stay as the form's restore size.
                Me.WindowState = FormWindowState.Normal
                TableLayoutPanel1.Visible = True
                MenuStrip1.Enabled = True
                '****verifica se deve manter cheia
                If INIRead(spath, projeto, "mantercheia", "", False, False) = "sim" Then
                    ' With mantercheia set to "sim", the form is maximized and the strip, panels
                    ' and tab control are widened to the form width, with 20 pixels of margin for
                    ' the tab control.
                    Me.WindowState = FormWindowState.Maximized
                    TabControl1.Width = Me.Width - 20
                    TableLayoutPanel1.Width = Me.Width
                    Panel1.Width = Me.Width
                    MenuStrip1.Width = Me.Width
                    Me.ControlBox = True
                End If
                ' Full-screen mode applies only outside design mode. It hides the top layout,
                ' disables the menu, docks the tabs to fill the form and shows the
                ' RetornarTelaNormal control so the user can get back.
                If INIRead(spath, projeto, "full", "", False, False) = "sim" And modo <> "desenv" Then
                    TableLayoutPanel1.Visible = False
                    MenuStrip1.Enabled = False
                    TabControl1.Dock = DockStyle.Fill
                    Me.WindowState = FormWindowState.Maximized
                    Me.MaximizeBox = True
                    RetornarTelaNormal.Visible = True
                    Me.ControlBox = True

                Else
                    ' Outside full-screen mode the form is still maximized, and the menu, panel
                    ' and layout are sized to the form width.
                    Me.WindowState = FormWindowState.Maximized
                    MenuStrip1.Width = Me.Width
                    Panel1.Width = Me.Width
                    TableLayoutPanel1.Width = Me.Width
                    TabControl1.Width = Me.Width - 20
                End If


                es_exportar()
                reabilita()


                '********abre os filtros
                If Trim(INIRead(spath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then
                    ' The filter setup runs when mfiltro is not "True", and always in design mode.
                    ' Any exception is logged and the filter form is hidden.
                    Try

                        '**** só apresenta os filtros a aba e os filtros iniciais estao ativos
                        If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(CStr(TabControl1.SelectedTabPageIndex + 1))) & "_pfinal", "", False, False)) = "True" Then
                            ' A page marked "_pfinal" hides the second filter list, the second
                            ' picker and their label.
                            Form_tfiltro.ListBox2.Visible = False
                            Form_tfiltro.pick2.Visible = False
                            Form_tfiltro.Label2.Visible = False
                        End If

                        ' For a "_pinicial" page, the current visibility of each list and picker
                        ' is saved in its Tag as "True" or "False" before everything is hidden.
                        ' The restore at the end of the else branch reads these Tags on a later
                        ' tab change.
                        If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(CStr(TabControl1.SelectedTabPageIndex + 1))) & "_pinicial", "", False, False)) = "True" Then
                            Form_tfiltro.ListBox1.Tag = Trim(Form_tfiltro.ListBox1.Visible)
                            Form_tfiltro.ListBox2.Tag = Trim(Form_tfiltro.ListBox2.Visible)
                            Form_tfiltro.pick1.Tag = Trim(Form_tfiltro.pick1.Visible)
                            Form_tfiltro.pick2.Tag = Trim(Form_tfiltro.pick2.Visible)

                            Form_tfiltro.ListBox1.Visible = False
                            Form_tfiltro.ListBox2.Visible = False
                            Form_tfiltro.pick1.Visible = False
                            Form_tfiltro.pick2.Visible = False

                            Form_tfiltro.Label1.Visible = False
                            Form_tfiltro.Label2.Visible = False
                            Form_tfiltro.ComboBox1.Visible = False

                        Else
                            ' With no filter items loaded, both lists, their labels and the combo
                            ' box are hidden.
                            If Form_tfiltro.ListBox1.Items.Count = 0 Then
                                Form_tfiltro.ListBox1.Visible = False
                                Form_tfiltro.Label1.Visible = False
                                Form_tfiltro.ListBox2.Visible = False
                                Form_tfiltro.Label2.Visible = False
                                Form_tfiltro.ComboBox1.Visible = False
                            Else
                                Dim formatdate As String 'visibilidade dos filtros string,integer,data
                                ' formatdate is lower-cased before the comparisons. "string" and
                                ' "integer" keep the list boxes, and any other non-blank value is
                                ' treated as a date filter.
                                formatdate = LCase(INIRead(spath, projeto, "formatdate", "", False, False))

                                grava_log("tipo= ", formatdate, "", "")

                                If formatdate = "string" Or formatdate = "integer" Then

                                    grava_log("invis= ", formatdate, "", "")

                                    Form_tfiltro.pick1.Visible = False
                                    Form_tfiltro.pick2.Visible = False

                                    Form_tfiltro.ListBox1.Visible = True
                                    Form_tfiltro.ListBox2.Visible = True

                                End If
                                ' A blank formatdate matches neither this test nor the one above,
                                ' so it falls to the else branch and only the date2 rules run.
                                If Trim(formatdate) <> "string" And Trim(formatdate) <> "integer" And Trim(formatdate) <> "" Then
                                    Form_tfiltro.ListBox1.Visible = False
                                    Form_tfiltro.pick1.Visible = True
                                    Form_tfiltro.Label1.Visible = True
                                    ' The first date picker takes the first list's position and
                                    ' width, so it appears in the list's place.
                                    Form_tfiltro.pick1.Top = Form_tfiltro.ListBox1.Top
                                    Form_tfiltro.pick1.Left = Form_tfiltro.ListBox1.Left
                                    Form_tfiltro.pick1.RightToLeft = RightToLeft.Yes
                                    Form_tfiltro.pick1.Width = Form_tfiltro.ListBox1.Width

                                    grava_log("date2= ", INIRead(spath, projeto, "date2", "", False, False), "", "")

                                    If INIRead(spath, projeto, "date2", "", False, False) = "True" Then 'pick2
                                        ' The default here is "False", so a missing "_pfinal" key
                                        ' shows the second picker in the second list's place.
                                        If Trim(INIRead(spath, projeto, "tabpages" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", "False", False, False)) <> "True" Then
                                            Form_tfiltro.pick2.Visible = True
                                            Form_tfiltro.ListBox2.Visible = False
                                            Form_tfiltro.pick2.Top = Form_tfiltro.ListBox2.Top
                                            Form_tfiltro.pick2.Left = Form_tfiltro.ListBox2.Left
                                            Form_tfiltro.pick2.Width = Form_tfiltro.ListBox2.Width
                                        Else
                                            Form_tfiltro.pick2.Visible = False
                                            Form_tfiltro.ListBox2.Visible = False
                                        End If
                                    Else
                                        Form_tfiltro.pick2.Visible = False
                                        Form_tfiltro.ListBox2.Visible = False
                                    End If

                                Else
                                    ' For list-type filters, date2 still controls the second list.
                                    ' It is hidden when date2 is not "True", or when the page is
                                    ' marked "_pfinal".
                                    If INIRead(spath, projeto, "date2", "", False, False) = "True" Then
                                        If Trim(INIRead(spath, projeto, "tabpages" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", "False", False, False)) = "True" Then
                                            Form_tfiltro.pick2.Visible = False
                                            Form_tfiltro.ListBox2.Visible = False
                                        End If
                                    Else
                                        Form_tfiltro.pick2.Visible = False
                                        Form_tfiltro.ListBox2.Visible = False
                                    End If
                                End If
                                ' Tags are filled only by the _pinicial branch on an earlier tab
                                ' change. Only a control whose Tag is "True" is made visible here.
                                If Form_tfiltro.ListBox1.Tag = "True" Then Form_tfiltro.ListBox1.Visible = True
                                If Form_tfiltro.ListBox2.Tag = "True" Then Form_tfiltro.ListBox2.Visible = True
                                If Form_tfiltro.pick1.Tag = "True" Then Form_tfiltro.pick1.Visible = True
                                If Form_tfiltro.pick2.Tag = "True" Then Form_tfiltro.pick2.Visible = True
                            End If
                        End If


                        ' carrega_filtros runs while the filter form is shown. An exception is
                        ' logged and the form is hidden in the Catch.
                        Form_tfiltro.Show()
                        Form_tfiltro.Panel1.Visible = True
                        Form_tfiltro.carrega_filtros()
                        Form_tfiltro.Hide()

                    Catch ex As Exception
                        grava_log("filtros= ", ex.Message, "", "")
                        Form_tfiltro.Hide()
                    End Try
                End If

                ' Pages with no controls that are marked "_original" load the period first and
                ' then the filters. The main form takes focus in between, and the filter form is
                ' hidden again afterwards.
                If tabp.Controls.Count = 0 Then
                    If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(CStr(TabControl1.SelectedTabPageIndex + 1))) & "_original", "", False, False)) = "True" Then
                        Form_tfiltro.Show()
                        Form_tfiltro.carrega_periodo()

                        Me.Focus()
                        Form_tfiltro.carrega_filtros()
                        Form_tfiltro.Hide()
                    End If
                End If

                ' If carrega_sql throws, iniciando is still reset and the wait dialog closed.
                If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(CStr(TabControl1.SelectedTabPageIndex + 1))) & "_refresh", "", False, False)) = "True" Then
                    ' The wait dialog's caption and title are translated through acha_idioma.
                    Dim WaitFormObject As WaitDialogForm = New WaitDialogForm(acha_idioma("Processando Informações..", Nothing, Nothing), acha_idioma("Aguarde", Nothing, Nothing))
                    iniciando = True
                    Try
                        ' A page marked "_refresh" reloads with "sim" as the first argument. All
                        ' other pages use "nao".
                        carrega_sql("sim", "", "", False, "", "")
                    Finally
                        iniciando = False
                        WaitFormObject.Close()
                    End Try
                Else
                    ' Both branches make the same "nao" call, whatever the page's control count.
                    If tabp.Controls.Count = 0 Then
                        iniciando = True
                        carrega_sql("nao", "", "", False, "", "")
                        iniciando = False
                    Else
                        iniciando = True
                        carrega_sql("nao", "", "", False, "", "")
                        iniciando = False
                    End If
                End If
                ' ******* ajusta depois de calcular o tamanho original ******
                TabControl1.Height = Me.Height - 100

            End If
        End If

    End Sub
    ''' <summary>
    ''' Clears the flag that the tab-change handler sets, as soon as the pointer rests on the exit
    ''' item.
    ''' </summary>
    Private Sub SairToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.MouseHover
        emcargap = False
    End Sub

    Private Sub VisibilidadeToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VisibilidadeToolStripMenuItem1.Click
        ' Opens the tab visibility dialog modally, so this handler waits until it closes.
        Form_tabpgrupos.ShowDialog()
    End Sub

    Private Sub ExcluirToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem8.Click
        exclui_bi()
    End Sub

    Public Function existe(ByVal nome As String) As Boolean

        Dim vvnome As String = pconfig()
        ' The tab count is read from the pconfig() file, not spath. If the key is missing or
        ' non-numeric, Val gives 0 and the scan falls back to the page count plus one.
        Dim num As Integer = Val(INIRead(vvnome, projeto, "tabpages", "", False, False))
        Dim i As Integer
        If num = 0 Then
            num = TabControl1.TabPages.Count + 1

        End If
        For i = 1 To num
            ' Names are compared trimmed and case-insensitively, so " Vendas" matches "vendas".
            If Trim(LCase(INIRead(vvnome, projeto, "tabpages" & Trim(CStr(i)), "", False, False))) = Trim(LCase(nome)) Then

                ' A match counts as a duplicate only if the combo box is not editing "TabpagesI"
                ' and the current page's name does not point to entry I. Val reads from the 8th
                ' character of the page name, so "TabPage3" gives 3. The function returns True on
                ' the first duplicate and False when the loop ends without one.
                If Trim(LCase(Form_tfiltro.ComboBox1.Text)) <> Trim(LCase("Tabpages" & Trim(CStr(i)))) And Val(Mid(tabp.Name, 8)) <> i Then
                    MessageBox.Show(Form.ActiveForm, acha_idioma("Não pode repetir nome de aba, já existente na aba: ", Nothing, Nothing) & Trim(CStr(i)), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                End If

            End If
        Next

    End Function

    Private Sub ExcluirTileToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles ExcluirTileToolStripMenuItem.Click, ExcluirTileToolStripMenuItem1.Click, ExcluirTileToolStripMenuItem2.Click, ExcluirTileToolStripMenuItem3.Click, ExcluirTileToolStripMenuItem4.Click, ExcluirTileToolStripMenuItem6.Click, ExcluirTileToolStripMenuItem7.Click
        ' Deletes the whole "tile" section from the first path in vpathf and then rebuilds the
        ' layouts. One handler serves seven menu items.
        INIDeleteSec(vpathf(0), "tile")
        layouts("", "sim", "", "", "", "", False, "", True, "", "")
        emcarga = False
    End Sub
    ''' <summary>
    ''' Returns 0 when the field has no filter, 1 when it is in the row list and 2 when it is in the
    ''' column list. The column check runs second, so a match in both lists gives 2.
    ''' </summary>
    Public Function fflagv(ByVal vvis1() As String, ByVal vlinha() As String, ByVal vcoluna() As String, ByVal linha As String, ByVal coluna As String, ByVal tipo As String) As Integer
        fflagv = 0
        ' olha no grid se a coluna/campo tem filtro passado
        If Trim(linha) <> "" Then
            ' An entry matches only when it splits on ";" into at least two parts and its first
            ' part equals tipo plus vvis1(1) in brackets. For example, tipo "Soma" with vvis1(1)
            ' "Valor" needs "Soma (Valor)". vvis1 must have an element at index 1.
            For c1 = 0 To UBound(vlinha)
                Dim partes As String() = Split(vlinha(c1), ";")
                If UBound(partes) > 0 And Trim(partes(0)) <> "" And Trim(partes(0)) = tipo & " (" & Trim(vvis1(1)) & ")" Then

                    fflagv = 1
                    Exit For
                End If
            Next
        End If
        ' A blank coluna skips the column scan, which leaves any row result in place.
        If Trim(coluna) <> "" Then
            For c1 = 0 To UBound(vcoluna)
                Dim partes As String() = Split(vcoluna(c1), ";")
                If UBound(partes) > 0 And Trim(partes(0)) <> "" And Trim(partes(0)) = tipo & " (" & Trim(vvis1(1)) & ")" Then

                    fflagv = 2
                    Exit For
                End If
            Next
        End If

    End Function
    Public Function primeira(ByVal txt As String) As String
        ' Upper-cases the first character and lower-cases the rest, so "bRASIL" gives "Brasil". An
        ' empty string gives an empty string.
        primeira = UCase(Mid(txt, 1, 1)) & LCase(Mid(txt, 2))
    End Function

    ''' <summary>
    ''' Reloads the data after a filter's value changed (the filter forms' refresh), behind a wait
    ''' dialog; iniciando is True only for the duration of the reload call.
    ''' </summary>
    Public Sub atualiza_dados()
        Dim wait As New WaitDialogForm("", "Atualizando dados..")
        Try
            iniciando = True
            ' Uses the same "sim" reload as a tab marked "_refresh".
            carrega_sql("sim", "", "", False, "", "")
        Finally
            iniciando = False
            wait.Close()
        End Try
    End Sub
End Class
