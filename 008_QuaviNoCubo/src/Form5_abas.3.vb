' Edits the tabs of the main window form1 and keeps their files on disk in step with them. salvar
' checks the editor fields and writes each tab setting as a key in form1.pconfig, under the
' section named by projeto. It then either creates a new tab through cria_aba or restyles the
' existing page in form1.TabControl1. amove renames a tab's numbered ini folder and rewrites the
' keys that carry its number, so tab numbers can shift without losing data. ComboBox1.Text is the
' key prefix for every per-tab setting, so it must name the tab being edited when salvar runs.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraTab

Partial Public Class Form5_abas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name of the tab as last saved by salvar when it updated an existing page; creating a new tab
    ''' through cria_aba does not set it.
    ''' </summary>
    Private orig As String

    ''' <summary>
    ''' Renames tab folder g to gh, then rewrites the keys that name it. The first move is outside
    ''' any Try, so if it fails (source missing or target already present) the exception propagates
    ''' and no file is touched. The scenario folder is optional and fails silently; a failed INI
    ''' rewrite is shown.
    ''' </summary>
    Public Sub amove(g As Integer, gh As Integer)
        ' Str puts a leading space before a non-negative number, so Trim is needed: for g = 3, Str
        ' gives " 3" and the path ends in Tabpage3, not "Tabpage 3".
        Dim pasta As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(Str(g))
        Dim pasta1 As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(Str(gh))

        Directory.Move(pasta, pasta1)

        Try
            Dim pasta2 As String = pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(Str(g))
            Dim pasta3 As String = pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(Str(gh))
            Directory.Move(pasta2, pasta3)
        Catch ex As Exception

        End Try

        Try
            ' layout.ini is read from the folder under its new number, because the move above has
            ' already happened.
            Dim fnome As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(Str(gh)) & "\layout.ini"

            If File.Exists(fnome) Then
                Dim allLines() As String = File.ReadAllLines(fnome, System.Text.Encoding.Default)
                For i As Integer = 0 To allLines.Length - 1

                    ' The test ignores case, but Replace matches case, so only the spellings
                    ' "Tabpage" and "tabpage" are rewritten: for g = 3 and gh = 2, "Tabpage3"
                    ' becomes "Tabpage2", while "TABPAGE3" passes the test and stays as it is.
                    If InStr(LCase(allLines(i)), "tabpage" & Trim(Str(g))) > 0 Then
                        allLines(i) = Replace(allLines(i), "Tabpage" & Trim(Str(g)), "Tabpage" & Trim(Str(gh)))
                        allLines(i) = Replace(allLines(i), "tabpage" & Trim(Str(g)), "tabpage" & Trim(Str(gh)))
                    End If
                Next

                ' Lines are written back in the same Default encoding used to read them, so the
                ' file keeps its encoding.
                File.WriteAllLines(fnome, allLines, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            ' Each rewrite has its own Try, so an error in the layout file still lets the config
            ' rewrite run.
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try

        Try
            Dim cminiARQ As String = pastaprojeto & "\Configs\Config_" & projeto & ".ini"

            If File.Exists(cminiARQ) Then
                Dim allLines() As String = File.ReadAllLines(cminiARQ, System.Text.Encoding.Default)
                For i As Integer = 0 To allLines.Length - 1
                    ' Keys are matched together with the "_" that follows the number, so for g = 3
                    ' a key such as "Tabpages3_fundo" becomes "Tabpages2_fundo". Any line
                    ' containing "_old" is skipped.
                    If InStr(LCase(allLines(i)), "tabpages" & Trim(Str(g)) & "_") > 0 And InStr(LCase(allLines(i)), "_old") = 0 Then
                        allLines(i) = Replace(allLines(i), "Tabpages" & Trim(Str(g)) & "_", "Tabpages" & Trim(Str(gh)) & "_")
                        allLines(i) = Replace(allLines(i), "tabpages" & Trim(Str(g)) & "_", "tabpages" & Trim(Str(gh)) & "_")
                    End If

                    ' This second test on the same line catches the key that is exactly
                    ' Tabpages<g> followed by "=", which the "_" test above does not match.
                    If InStr(LCase(allLines(i)), "tabpages" & Trim(Str(g)) & "=") > 0 And InStr(LCase(allLines(i)), "_old") = 0 Then
                        allLines(i) = Replace(allLines(i), "Tabpages" & Trim(Str(g)) & "=", "Tabpages" & Trim(Str(gh)) & "=")
                        allLines(i) = Replace(allLines(i), "tabpages" & Trim(Str(g)) & "=", "tabpages" & Trim(Str(gh)) & "=")
                    End If
                Next

                File.WriteAllLines(cminiARQ, allLines, System.Text.Encoding.Default)
            End If

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try


    End Sub
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
        ' After a save, users whose check14 flag in spath reads "True" get Panel5 locked;
        ' NovaToolStripMenuItem1_Click unlocks it again.
        If Trim(INIRead(spath, projeto, LoginName & "_check14", "False", False, False)) = "True" Then
            Panel5.Enabled = False

        End If
    End Sub
    Public Sub salvar()

        ' Every key except the user list is written to form1.pconfig, in the section named by
        ' projeto.
        Dim arq As String = form1.pconfig

        ' Saving happens only when existe() returns False; otherwise salvar returns without
        ' writing anything and shows no message.
        If existe() = False Then
            If TextBox5.Text <> "" Then
                ' Icon width and height may be left empty, but if filled they must be numeric;
                ' each failed check exits before any key is written.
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
            ' The "nova" tag marks a tab started by nova. The count grows once and the tag is
            ' cleared, so saving the same new tab again does not count it twice.
            If Button1.Tag = "nova" Then
                ntabpages = ntabpages + 1
                Button1.Tag = ""
            End If

            INIWrite(arq, projeto, "tabpages", Trim(Str(ntabpages)), False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text), TextBox2.Text, False)
            INIWrite(arq, projeto, "alinhar", ComboBox5.Text, False)
            ' Only these four labels move the headers; any other ComboBox5 text is still saved but
            ' leaves HeaderLocation as it was.
            Select Case ComboBox5.Text
                Case "Topo"
                    form1.TabControl1.HeaderLocation = TabHeaderLocation.Top
                Case "Esquerda"
                    form1.TabControl1.HeaderLocation = TabHeaderLocation.Left
                Case "Direita"
                    form1.TabControl1.HeaderLocation = TabHeaderLocation.Right
                Case "Rodapé"
                    form1.TabControl1.HeaderLocation = TabHeaderLocation.Bottom
            End Select
            INIWrite(arq, projeto, "mostrarrodizio", CheckBox34.Checked, False)
            INIWrite(arq, projeto, "rodiziologin", CheckBox44.Checked, False)

            ' Per-tab keys are the trimmed ComboBox1 text plus a suffix: with TabPage2 shown, the
            ' background goes under TabPage2_fundo. Only tabpages, alinhar, mostrarrodizio,
            ' rodiziologin and headerbackcolorativa are shared by all tabs.
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_pnome", CheckBox8.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_pinicial", CheckBox1.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_pfinal", CheckBox5.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_contemBI", CheckBox7.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_ismobile", CheckBox11.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_alturadashb", Trim(TextBox3.Text), False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_width", Trim(TextBox7.Text), False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_refresh", CheckBox4.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_original", CheckBox10.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_stret", CheckBox2.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_sicone", CheckBox9.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_back", CheckBox3.Checked, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_fundo", Label12.Text, False)
            ' Colours are stored through Color.Name, which gives the known name for named colours
            ' and a hex ARGB string for the others.
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_backcolor", Button4.BackColor.Name, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_headerbackcolor", Button1.BackColor.Name, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_headerforecolor", Button13.ForeColor.Name, False)
            ' This shared active-header colour is read back further down. There it overrides the
            ' header colour just applied from Button1 to the page being updated.
            INIWrite(arq, projeto, "headerbackcolorativa", Button12.BackColor.Name, False)

            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_cfonte", form1.FontToString(Button8.Font), False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_cfonteweb", form1.FontToString(Button11.Font), False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_icone", Label9.Text, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_iconew", TextBox5.Text, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_iconeh", TextBox6.Text, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_ftexto", TextBox41.Text, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_itexto", TextBox42.Text, False)
            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_ttip", TextBox8.Text, False)

            ' Selects the edited tab in form1 before that tab is created or restyled.
            If ComboBox1.SelectedIndex >= 0 Then
                form1.TabControl1.SelectedTabPageIndex = ComboBox1.SelectedIndex
            End If
            ' Tab folders are numbered from 1: SelectedIndex 0 maps to TabPage1. A missing folder
            ' is taken to mean a new tab, which is added to the main window. form1 and the demo project
            ' name the folder Tabpage<n>, a different name on a case-sensitive file system.
            If IO.Directory.Exists(Application.StartupPath() & "\" & pasta & "\ini\TabPage" & Trim(ComboBox1.SelectedIndex + 1)) = False And IO.Directory.Exists(Application.StartupPath() & "\" & pasta & "\ini\Tabpage" & Trim(ComboBox1.SelectedIndex + 1)) = False Then
                IO.Directory.CreateDirectory(Application.StartupPath() & "\" & pasta & "\ini\TabPage" & Trim(ComboBox1.SelectedIndex + 1))
                cria_aba()

            Else
                ' Updates an existing tab. The bounds check skips the styling when the ComboBox1
                ' index has no matching page in form1, but the user and filter lists below are
                ' still saved.
                Dim count = form1.TabControl1.TabPages.Count
                Dim itab As Integer = ComboBox1.SelectedIndex
                Dim st As DevExpress.Utils.SuperToolTip = (New DevExpress.Utils.SuperToolTip())
                Dim sti As New ToolTipItem

                Dim ttip1 As String = TextBox8.Text
                ' "<BR>" in the tooltip text becomes a line break.
                ttip1 = Replace(ttip1, "<BR>", vbCr)
                sti.Text = ttip1
                st.Items.Add(sti)

                If itab >= 0 AndAlso itab < count Then
                    form1.TabControl1.TabPages(itab).SuperTip = st
                    form1.TabControl1.TabPages(itab).Text = form1.repc(form1.repq(TextBox2.Text), "")
                    ' With CheckBox8 checked the tab shows no caption, although its name is still
                    ' saved under the tab key.
                    If CheckBox8.Checked = True Then
                        form1.TabControl1.TabPages(itab).Text = ""
                    End If
                    ' A background image (PictureBox1 set) takes precedence over colours. Unless
                    ' CheckBox3 is checked, the colours are reset to empty and the file named in
                    ' Label12 is loaded, relative to the startup folder. With CheckBox3 checked,
                    ' the image is removed and the page's current colours are kept.
                    If PictureBox1.Image IsNot Nothing Then
                        If CheckBox3.Checked = False Then

                            form1.TabControl1.TabPages(itab).BackColor = New Color()
                            form1.TabControl1.TabPages(itab).Appearance.Header.BackColor = New Color()
                            form1.TabControl1.TabPages(itab).Appearance.PageClient.Image = Image.FromFile(Application.StartupPath & "\" & Label12.Text)
                        Else
                            form1.TabControl1.TabPages(itab).Appearance.PageClient.Image = Nothing
                        End If
                    Else

                        form1.TabControl1.TabPages(itab).BackColor = Button4.BackColor
                        form1.TabControl1.TabPages(itab).Appearance.Header.BackColor = Button1.BackColor
                        form1.TabControl1.TabPages(itab).Appearance.Header.ForeColor = Button13.ForeColor
                        form1.TabControl1.TabPages(itab).Appearance.PageClient.Image = Nothing
                    End If
                    Dim vhcola = INIRead(arq, projeto, "headerbackcolorativa", "", False, False)
                    ' The value is first parsed as an HTML hex colour with "#" put in front; if
                    ' that throws, it is read as a colour name instead.
                    If Trim(vhcola) <> "" Then
                        Try

                            form1.TabControl1.TabPages(itab).Appearance.Header.BackColor = ColorTranslator.FromHtml("#" & vhcola)
                            form1.TabControl1.TabPages(itab).Appearance.HeaderActive.BackColor = ColorTranslator.FromHtml("#" & vhcola)

                        Catch ex As Exception
                            form1.TabControl1.TabPages(itab).Appearance.Header.BackColor = Color.FromName(vhcola)
                            form1.TabControl1.TabPages(itab).Appearance.HeaderActive.BackColor = Color.FromName(vhcola)

                        End Try

                    End If

                    If PictureBox2.Image IsNot Nothing Then
                        ' The icon file is scaled into a 15 by 15 bitmap. The source image is
                        ' disposed after drawing, so Image.FromFile no longer holds the file open.
                        Dim imageDataSource As Image = Image.FromFile(Application.StartupPath & "\TXTs\" & projeto & "\" & Label9.Text)

                        Dim img As New System.Drawing.Bitmap(15, 15)
                        Dim ig As Graphics = Graphics.FromImage(img)
                        ig.DrawImage(imageDataSource, 0, 0, img.Width + 1, img.Height + 1)
                        ig.Dispose()
                        imageDataSource.Dispose()

                        form1.TabControl1.TabPages(itab).Image = img


                        ' With CheckBox9 checked and an icon present, the tab shows only the icon.
                        If CheckBox9.Checked = True Then
                            form1.TabControl1.TabPages(itab).Text = ""
                        End If
                    Else
                        form1.TabControl1.TabPages(itab).Image = Nothing
                    End If

                End If

                orig = TextBox2.Text
            End If

            Dim usu As String = ""
            ' Selected users are joined with commas: with items u1 and u3 selected, the value is
            ' "u1,u3". With no selection, an empty value is still written. This list goes to
            ' form1.pconfigp, unlike the filter list below.
            For i As Integer = 0 To List6.Items.Count - 1
                If List6.GetSelected(i) = True Then
                    If usu <> "" Then
                        usu = usu & ","
                    End If
                    usu = usu & List6.Items(i)
                End If
            Next

            INIWrite(form1.pconfigp, projeto, Trim(ComboBox1.Text) & "_usuarios", usu, False)
            usu = ""
            For i As Integer = 0 To ListBox1.Items.Count - 1
                If ListBox1.GetSelected(i) = True Then
                    If usu <> "" Then
                        usu = usu & ","
                    End If
                    usu = usu & ListBox1.Items(i)
                End If
            Next

            INIWrite(arq, projeto, Trim(ComboBox1.Text) & "_filtros", usu, False)
            status.Text = "Tabpage salva."
        End If
    End Sub
    ''' <summary>
    ''' The new tab in form1 (salvar, Duplicar), with the editor's name, colours and font.
    ''' </summary>
    Sub cria_aba()
        ' The page is added at the end, so index Count - 1 in the following lines is the new page.
        form1.TabControl1.TabPages.Add(TextBox2.Text)
        ' form1.pconfig is copied to a "_bkp" file beside it, overwriting any earlier copy.
        File.Copy(form1.pconfig, form1.pconfig & "_bkp", True)
        ' The new page reuses form1's TabPage1 drag handlers, so it takes drops the same way the
        ' first tab does.
        AddHandler form1.TabControl1.TabPages.Item(form1.TabControl1.TabPages.Count - 1).DragEnter, AddressOf form1.TabPage1_DragEnter

        AddHandler form1.TabControl1.TabPages.Item(form1.TabControl1.TabPages.Count - 1).DragDrop, AddressOf form1.TabPage1_DragDrop

        form1.TabControl1.TabPages.Item(form1.TabControl1.TabPages.Count - 1).AllowDrop = True
        form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).BackColor = Button4.BackColor

        form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).Appearance.Header.BackColor = Button1.BackColor
        form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).Appearance.Header.ForeColor = Button13.ForeColor
        form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).Name = TextBox2.Text
        form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).Appearance.Header.Font = Button8.Font

        ' form1.pnNavBar is made visible once a tab has been created.
        form1.pnNavBar.Visible = True
    End Sub
    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' The form closes even when salvar stopped at a validation message or wrote nothing
        ' because existe() returned True.
        salvar()
        Me.Close()
    End Sub

    Private Sub NovaToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles NovaToolStripMenuItem1.Click
        If Trim(INIRead(spath, projeto, LoginName & "_check14", "False", False, False)) = "True" Then
            Panel5.Enabled = True

        End If
        nova()
    End Sub

    Private Sub ExcluirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem1.Click
        ' The tab key shown in ComboBox1 is what excluir receives.
        excluir(ComboBox1.Text)
    End Sub
End Class
