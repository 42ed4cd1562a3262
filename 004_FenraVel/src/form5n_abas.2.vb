' Saves the settings of one tab page, picked in ComboBox1, into the project's INI file and applies
' them at once to nform.TabControl1 in the main window. salvar checks the icon size and name
' fields, then writes the tab count, the keys shared by all tabs, and the keys for this tab, each
' named with the combo text as a prefix. It then either creates the tab's ini folder and adds a
' new page, or restyles the page already at the combo's index. Last, it writes the tooltip memo,
' the user list and the filter list. The menu handlers run salvar, nova or excluir, and closing
' follows excluir and save-and-exit.
Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    Sub salvar()
        Dim ini = pconfig()
        ' When existe() returns True the save stops silently, before any field is checked or
        ' written.
        If existe() Then Exit Sub
        ' An empty icon width or height is allowed and is stored as empty; only non-empty,
        ' non-numeric text blocks the save.
        If TextBox5.Text <> "" Then
            If IsNumeric(TextBox5.Text) = False Then
                MsgBox("Digite um valor válido para a largura do icone!")
                TextBox5.Focus()
                Exit Sub
            End If
        End If
        If TextBox6.Text <> "" Then
            If IsNumeric(TextBox6.Text) = False Then
                MsgBox("Digite um valor válido para a altura do icone!")
                TextBox6.Focus()
                Exit Sub
            End If
        End If

        If TextBox2.Text = "" Then
            MessageBox.Show(Form.ActiveForm, "Você deve digitar o nome da Tabpage", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim n As Integer
        ' When the key is missing, the default is the combo's item count. For example, with 3
        ' items and no key, n is 3, and a new tab (Tag "nova") makes it 4.
        n = CInt(INIRead(ini, projeto, "tabpages", Trim(ComboBox1.Items.Count), False, False))
        If Me.Button1.Tag = "nova" Then
            n = n + 1
            ' The tag is cleared so that a later save of the same tab does not count it again or
            ' log a second "novo" audit entry.
            Button1.Tag = ""
            grava_auditoria(projeto, "aba", nform.login, "novo")
        End If
        INIWrite(ini, projeto, "tabpages", Trim(n), False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text), TextBox2.Text, False)
        INIWrite(ini, projeto, "alinhar", ComboBox5.Text, False)
        ' Any other text leaves the main window's header location as it was, though the text is
        ' still saved under "alinhar".
        Select Case ComboBox5.Text
            Case "Topo"
                nform.TabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
            Case "Esquerda"
                nform.TabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
            Case "Direita"
                nform.TabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Right
            Case "Rodapé"
                nform.TabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Bottom
        End Select
        INIWrite(ini, projeto, "mostrarrodizio", CheckBox34.Checked, False)
        INIWrite(ini, projeto, "rodiziologin", CheckBox44.Checked, False)
        ' Keys from here on are per tab, named "<combo text>_<setting>", so renaming items in
        ' ComboBox1 orphans the keys already saved.
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_abririniciar", CheckBox2.Checked, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_pnome", CheckBox8.Checked, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_pinicial", CheckBox1.Checked, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_pfinal", CheckBox5.Checked, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_contemBI", CheckBox7.Checked, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_invisivel", CheckBox6.Checked, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_ismobile", CheckBox11.Checked, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_alturadashb", Trim(TextBox3.Text), False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_width", Trim(TextBox7.Text), False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_rodizio", Trim(TextBox4.Text), False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_refresh", CheckBox4.Checked, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_original", CheckBox10.Checked, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_sicone", CheckBox9.Checked, False)
        ' Colours are stored by Color.Name, which later code first reads as an HTML hex value and
        ' then as a named colour.
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_ababackcolor", Button4.BackColor.Name, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_headerbackcolor", Button1.BackColor.Name, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_headerforecolor", Button13.ForeColor.Name, False)
        ' This key has no tab prefix, so it is shared by all tabs; the update branch reads it back
        ' to colour this tab's header.
        INIWrite(ini, projeto, "headerbackcolorativa", Button12.BackColor.Name, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_cfonte", form1.FontToString(Button8.Font), False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_cfonteweb", form1.FontToString(Button11.Font), False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_cfontemobile", form1.FontToString(Button14.Font), False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_fundo", Label12.Text, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_icone", Label9.Text, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_iconew", TextBox5.Text, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_iconeh", TextBox6.Text, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_iconewmob", TextBox10.Text, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_iconehmob", TextBox9.Text, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_ftexto", TextBox41.Text, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_itexto", TextBox42.Text, False)
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_tabelaedicao", TextBox12.Text, False)
        ' t starts as "Tabpage" plus the one-based index of the tab selected in the main window. A
        ' positive result from acha_tabn on tabp's text replaces the number, and any failure keeps
        ' the default.
        Dim t As String = "Tabpage" + Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim n1 As Integer
            n1 = Trim(acha_tabn(tabp.Text))
            If n1 > 0 Then
                t = "Tabpage" + Trim(n1)
            End If
        Catch ex As Exception

        End Try
        ' Brings the main window's matching page to the front before it is created or restyled;
        ' with no selection (-1), nothing is changed.
        If ComboBox1.SelectedIndex >= 0 Then nform.TabControl1.SelectedTabPageIndex = ComboBox1.SelectedIndex
        ' The folder for tab index i is "ini\Tabpage(i+1)", e.g. SelectedIndex 2 gives
        ' "ini\Tabpage3". A missing folder is taken as a new tab and a page is added to the main
        ' window. An existing folder means the page already there is updated.
        ' Linux keeps case: spelt Tabpage, as move, duplicate and delete name the folder.
        If IO.Directory.Exists(pastaprojeto + "\" + pasta + "\ini\Tabpage" + Trim(ComboBox1.SelectedIndex + 1)) = False Then
            ' The page is appended at the end of the main tab control, so it matches the folder
            ' index only when the combo index is the next free position.
            IO.Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\ini\Tabpage" + Trim(ComboBox1.SelectedIndex + 1))
            nform.TabControl1.TabPages.Add(TextBox2.Text)
            ' The INI just written is copied over "<config>_bkp", replacing any earlier backup.
            System.IO.File.Copy(pconfig(), pconfig() + "_bkp", True)
            nform.TabControl1.TabPages.Item(nform.TabControl1.TabPages.Count - 1).Appearance.Header.BackColor = Button1.BackColor
            nform.TabControl1.TabPages.Item(nform.TabControl1.TabPages.Count - 1).Appearance.Header.ForeColor = Button13.ForeColor
            nform.TabControl1.TabPages.Item(nform.TabControl1.TabPages.Count - 1).Name = TextBox2.Text
            nform.TabControl1.TabPages.Item(nform.TabControl1.TabPages.Count - 1).Appearance.Header.Font = Button8.Font
            Dim corfundo As String = Button4.BackColor.Name
            If corfundo <> "" Then
                Try
                    ' The HTML hex parse is tried first; if it throws, the catch builds the brush
                    ' from the colour name instead. The handler paints only a 50 by 50 square at
                    ' the page's top-left corner.
                    Dim aTextBrush As New SolidBrush(ColorTranslator.FromHtml("#" & corfundo))
                    AddHandler nform.TabControl1.TabPages.Item(nform.TabControl1.TabPages.Count - 1).Paint, Sub(sender, e)
                                                                                                               Dim height As Integer = 50
                                                                                                               Dim width As Integer = 50
                                                                                                               e.Graphics.FillRectangle(aTextBrush, New Rectangle(0, 0, width, height))
                                                                                                           End Sub
                Catch ex As Exception
                    Dim aTextBrush As New SolidBrush(Color.FromName(corfundo))
                    AddHandler nform.TabControl1.TabPages.Item(nform.TabControl1.TabPages.Count - 1).Paint, Sub(sender, e)
                                                                                                               Dim height As Integer = 50
                                                                                                               Dim width As Integer = 50
                                                                                                               e.Graphics.FillRectangle(aTextBrush, New Rectangle(0, 0, width, height))
                                                                                                           End Sub
                End Try

            End If
        Else
            ' This is the update path: the folder exists, so the page at the combo's index in the
            ' main window is restyled in place.
            Dim count = nform.TabControl1.TabPages.Count
            Dim itab = ComboBox1.SelectedIndex
            Dim tooltip As New DevExpress.Utils.SuperToolTip
            Dim item1 As New DevExpress.Utils.ToolTipItem
            ' Any "<BR>" typed in the tooltip becomes a carriage return in the displayed
            ' SuperToolTip; the memo file keeps the raw text.
            Dim ttip1 = TextBox8.Text
            ttip1 = Replace(ttip1, "<BR>", vbCr)
            item1.Text = ttip1
            tooltip.Items.Add(item1)

            ' If the combo index is past the main window's page count, no page is restyled, but
            ' orig and the files below are still updated.
            If itab < count Then
                nform.TabControl1.TabPages(itab).SuperTip = tooltip
                ' The header text is passed through the main form's repq and then repc before it
                ' is shown.
                nform.TabControl1.TabPages(itab).Text = nform.repc(nform.repq(Me.TextBox2.Text), "", Nothing, Nothing)
                ' CheckBox8 (saved as "_pnome") hides the header text, leaving the page with no
                ' caption.
                If Me.CheckBox8.Checked = True Then nform.TabControl1.TabPages(itab).Text = ""
                If PictureBox1.Image IsNot Nothing Then
                    ' With a background image, New Color sets both page and header colour to
                    ' Color.Empty, so the picture shows through.
                    nform.TabControl1.TabPages(itab).BackColor = New Color
                    nform.TabControl1.TabPages(itab).Appearance.Header.BackColor = New Color

                    ' Images are loaded from pastaprojeto\TXTs\<projeto>\, with the file name held
                    ' in the label.
                    ' Mono's Image.FromFile takes no backslash path.
                    nform.TabControl1.TabPages(itab).Appearance.PageClient.Image = Image.FromFile((pastaprojeto & "\TXTs\" & projeto & "\" & Label12.Text).Replace("\"c, IO.Path.DirectorySeparatorChar))

                Else
                    ' Without an image, the header takes the chosen back and fore colours, and any
                    ' earlier page image is removed.
                    nform.TabControl1.TabPages(itab).Appearance.Header.BackColor = Button1.BackColor
                    nform.TabControl1.TabPages(itab).Appearance.Header.ForeColor = Button13.ForeColor
                    nform.TabControl1.TabPages(itab).Appearance.PageClient.Image = Nothing
                End If
                Dim corfundo As String = Button4.BackColor.Name
                If corfundo <> "" Then
                    Try
                        Dim aTextBrush As New SolidBrush(ColorTranslator.FromHtml("#" & corfundo))
                        AddHandler nform.TabControl1.TabPages(itab).Paint, Sub(sender, e)
                                                                             Dim height As Integer = 50
                                                                             Dim width As Integer = 50
                                                                             e.Graphics.FillRectangle(aTextBrush, New Rectangle(0, 0, width, height))
                                                                         End Sub
                    Catch ex As Exception
                        Dim aTextBrush As New SolidBrush(Color.FromName(corfundo))
                        AddHandler nform.TabControl1.TabPages(itab).Paint, Sub(sender, e)
                                                                             Dim height As Integer = 50
                                                                             Dim width As Integer = 50
                                                                             e.Graphics.FillRectangle(aTextBrush, New Rectangle(0, 0, width, height))
                                                                         End Sub
                    End Try
                End If

                ' When set, the shared active-header colour written above overrides the header
                ' colour from Button1 for both the normal and the active state.
                Dim p1 = INIRead(ini, projeto, "headerbackcolorativa", "", False, False)
                If Trim(p1) <> "" Then
                    Try
                        nform.TabControl1.TabPages(itab).Appearance.Header.BackColor = ColorTranslator.FromHtml("#" & p1)
                        nform.TabControl1.TabPages(itab).Appearance.HeaderActive.BackColor = ColorTranslator.FromHtml("#" & p1)
                    Catch ex As Exception
                        nform.TabControl1.TabPages(itab).Appearance.Header.BackColor = Color.FromName(p1)
                        nform.TabControl1.TabPages(itab).Appearance.HeaderActive.BackColor = Color.FromName(p1)
                    End Try
                End If
                If Me.PictureBox2.Image IsNot Nothing Then
                    Dim img As Image = Image.FromFile((pastaprojeto & "\TXTs\" & projeto & "\" & Label9.Text).Replace("\"c, IO.Path.DirectorySeparatorChar)) ' Mono: no backslash path
                    ' The icon is scaled into a 15 by 15 bitmap. It is drawn at 16 by 16 so that
                    ' its right and bottom edges fill the last pixel row and column.
                    Dim bm As New Bitmap(15, 15)
                    Dim g As Graphics = Graphics.FromImage(bm)
                    g.DrawImage(img, 0, 0, bm.Width + 1, bm.Height + 1)
                    nform.TabControl1.TabPages(itab).Image = bm
                    ' CheckBox9 (saved as "_sicone") shows the icon alone by clearing the header
                    ' text, even if CheckBox8 left it visible.
                    If CheckBox9.Checked = True Then
                        nform.TabControl1.TabPages(itab).Text = ""
                    End If

                Else
                    nform.TabControl1.TabPages(itab).Image = Nothing

                End If
            End If
            ' orig is set to the saved name only on the update path; adding a page does not change
            ' it.
            orig = TextBox2.Text
        End If
        Try
            ' The folder name is the combo text with every lowercase "s" removed. The file is
            ' overwritten in the system default encoding, and any write error is ignored.
            Dim arq As New System.IO.StreamWriter(pastaprojeto + "\" + pasta + "\ini\" + ComboBox1.Text.Replace("s", "") + "\ttip.memo", False, System.Text.Encoding.Default)
            arq.WriteLine(TextBox8.Text)
            arq.Close()
        Catch ex As Exception

        End Try
        ' Selected users are joined with commas in list order, for example "ana,joao". With no
        ' selection, an empty value is written.
        Dim usuarios As String = ""
        For i As Integer = 0 To List6.Items.Count - 1
            If List6.GetSelected(i) Then
                If usuarios <> "" Then usuarios = usuarios + ","
                usuarios = usuarios & List6.Items.Item(i)
            End If
        Next
        ' The user list goes to the file from pconfigp(), not to the project INI used for all
        ' other keys.
        INIWrite(pconfigp(), projeto, Trim(ComboBox1.Text) & "_usuarios", usuarios, False)
        usuarios = ""
        ' The same string is reused to collect the selected filters from ListBox1, written as
        ' "_filtros" in the project INI.
        For i As Integer = 0 To ListBox1.Items.Count - 1
            If ListBox1.GetSelected(i) Then
                If usuarios <> "" Then usuarios = usuarios + ","
                usuarios = usuarios & ListBox1.Items.Item(i)
            End If
        Next
        INIWrite(ini, projeto, Trim(ComboBox1.Text) & "_filtros", usuarios, False)

        status.Text = "Tabpage salva."
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Me.Close()
    End Sub

    Private Sub NovaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovaToolStripMenuItem1.Click
        ' The tab control is enabled only when the current login's "_check14" flag in the sPath
        ' INI is "True". Otherwise its enabled state is left as it was before nova() runs.
        If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check14", "False", False, False)) = "True" Then
            XtraTabControl1.Enabled = True
        End If

        nova()

    End Sub

    Private Sub ExcluirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem1.Click
        ' The form closes right after excluir is given the combo text, so the deleted tab is not
        ' shown again in this window.
        excluir(ComboBox1.Text)
        Me.Close()
    End Sub

End Class
