' Edits the display properties of one dashboard item. The item's name, component name, selected
' object, project and INI paths come from shared state outside this form (itemName, compname,
' selec, projeto, vpath, sPath). The load handler reads settings from sections named after the
' item, the component, the project and a fixed "dash_1" section. It fills toggles, spin edits,
' text boxes and colour buttons, and shows only the tab that matches the item's kind. Each other
' handler writes one or two keys back as soon as its control changes and reports the result in the
' status label. The colour buttons open a ColorDialog, store the chosen colour as an HTML colour
' string, and hand the dialog to form_grid_fonte before showing it and after it is confirmed.
Partial Public Class form_prop_dashb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the fixed portal address to Process.Start as the file name to launch; no arguments
    ''' are set.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

        Dim p As New System.Diagnostics.Process()
        With p
            .StartInfo.FileName = "http://bi-portal.example:88/portal/page.aspx?pageid=dashboard"
            .Start()
        End With

    End Sub
    ''' <summary>
    ''' Removal is left entirely to nform.exclui_dash, and this form stays open afterwards.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click

        nform.exclui_dash()


    End Sub


    ''' <summary>
    ''' Item-specific reads run only when selec is set. The five radio buttons at the end are read
    ''' either way, from the component's section. Absent keys fall back to defaults such as "12",
    ''' "False" or an empty string.
    ''' </summary>
    Private Sub form_prop_dashb_Load(sender As Object, e As EventArgs)
        Me.Text = "Propriedades"
        Me.Icon = nform.Icon

        If Not selec Is Nothing Then
            GroupControl6.Text = "Titulo do item: " & itemName

            ' Only the prompt prefix goes through acha_idioma; the item name is appended
            ' untranslated.
            Label1.Text = acha_idioma("Qual tooltip deseja exibir para o item '") & itemName

            ' The tooltip lives under a key equal to the item name, inside a section of the same
            ' name, which is where PictureBox1 writes it.
            TextBox1.Text = INIRead(vpath, itemName, itemName, "", False, False)


            ' CBool accepts "True"/"False" or numeric text; any other stored text raises an
            ' exception here, and the rest of the load does not run.
            ToggleSwitch9.IsOn = CBool(INIRead(vpath, compname, "total_bold", "False"))


            ' Flags stored as "sim"/"nao" are compared exactly, so any other text, including a
            ' missing key, leaves the switch off.
            If INIRead(vpath, compname, "ntooltip", "nao") = "sim" Then
                ToggleSwitch13.IsOn = True
            End If

            If INIRead(vpath, compname, "sobreporlabels", "nao") = "sim" Then
                ToggleSwitch12.IsOn = True
            End If

            If Trim(INIRead(vpath, projeto, "limparfil_" & itemName, "", False, False)) = "sim" Then
                ToggleSwitch1.IsOn = True
            End If

            ' InStr gives a position, or 0 when the text is absent. Or combines the positions
            ' bitwise and If treats any nonzero result as true. For example,
            ' "comboBoxDashboardItem1" yields 1 and enables the filter-font controls.
            If InStr(itemName, "treeViewDashboardItem") Or InStr(itemName, "comboBoxDashboardItem") Or InStr(itemName, "listBoxDashboardItem") Then
                Dim fpad = INIRead(vpath, itemName, "fontefil", "", False, False)
                ' Non-numeric or empty text leaves the spin edit at its designer value; the same
                ' guard is used for every numeric setting below.
                If IsNumeric(fpad) Then
                    SpinEdit1.Value = CDec(fpad)
                End If
            Else
                SimpleButton3.Enabled = False
                PanelControl3.Enabled = False
            End If

            If Trim(INIRead(vpath, projeto, "drillclick")) = "sim" Then
                ToggleSwitch2.IsOn = True
            End If
            If Trim(INIRead(vpath, projeto, itemName & "_drillclick")) = "sim" Then
                ToggleSwitch3.IsOn = True
            End If
            ' Title bold, size and colours sit in the shared "dash_1" section, so they are not
            ' specific to this item.
            If INIRead(vpath, "dash_1", "ttitulo_negrito") = "sim" Then
                ToggleSwitch4.IsOn = True
            End If

            ' This flag is matched against the exact text "True" rather than converted with CBool,
            ' so "true" or "1" leave it off.
            If INIRead(vpath, itemName, "bold", "False") = "True" Then
                ToggleSwitch5.IsOn = True
            End If


            Dim ee = INIRead(vpath, "dash_1", "ttitulo", "", False, False)
            If IsNumeric(ee) Then
                SpinEdit2.Value = CDec(ee)
            End If
            Dim fg = INIRead(vpath, itemName, "groupfontsize", "12")
            If IsNumeric(fg) Then
                SpinEdit3.Value = CDec(fg)
            End If


            ' Shows the stored text as is, which is empty when the key has never been written.
            SimpleButton11.Text = "Cor da letra: " & INIRead(vpath, "dash_1", "ttitulo_cor")
            SimpleButton12.Text = "Cor do fundo: " & INIRead(vpath, "dash_1", "ttitulo_back")

            SimpleButton16.Text = "Cor da letra: " & Trim(INIRead(vpath, itemName, "groupcolor", "", False, False))
            ' The background colour is found indirectly. chtfonte_nome names the section that
            ' holds chtfonte, and SimpleButton15 sets that name to the item itself when it saves.
            Dim fonte = Trim(INIRead(vpath, itemName, "chtfonte_nome", "", False, False))
            SimpleButton15.Text = "Cor do fundo: " & Trim(INIRead(vpath, fonte, "chtfonte", "", False, False))


            ' Unlike most settings here, this one is read from sPath and from the project section.
            ToggleSwitch6.IsOn = CBool(INIRead(sPath, projeto, "comentarios", "True"))

            ToggleSwitch7.IsOn = CBool(INIRead(vpath, itemName, "sombra", "False"))

            ' Any non-blank dlabels value turns the switch on, whatever the value is.
            If Trim(INIRead(vpath, itemName, "dlabels")) <> "" Then
                ToggleSwitch8.IsOn = True
            End If

            TextBox2.Text = INIRead(vpath, itemName, "rchar", "", False, False)

            Dim ie = INIRead(vpath, itemName, "flsize", "12")
            If IsNumeric(ie) Then
                SpinEdit4.Value = CDec(ie)
            End If
            TextBox3.Text = INIRead(vpath, itemName, "caracter")

            ' The same flsize key fills both SpinEdit4 and SpinEdit7, so both start with the same
            ' value.
            Dim ie1 = INIRead(vpath, itemName, "flsize", "12")
            If IsNumeric(ie1) Then
                SpinEdit7.Value = CDec(ie1)
            End If

            ' The "_mob" keys are separate sizes with the same "12" default as their counterparts.
            Dim ie11 = INIRead(vpath, itemName, "flsize_mob", "12")
            If IsNumeric(ie11) Then
                SpinEdit6.Value = CDec(ie11)
            End If

            Dim ie2 = INIRead(vpath, itemName, "flsizep", "12")
            If IsNumeric(ie2) Then
                SpinEdit8.Value = CDec(ie2)
            End If

            Dim ie21 = INIRead(vpath, itemName, "flsizep_mob", "12")
            If IsNumeric(ie21) Then
                SpinEdit9.Value = CDec(ie21)
            End If

            Dim ie22 = INIRead(vpath, itemName, "flangle", "", False, False)
            If IsNumeric(ie22) Then
                SpinEdit11.Value = CDec(ie22)
            End If


            Dim ie3 = INIRead(vpath, itemName, "flescala")
            If IsNumeric(ie3) Then
                SpinEdit12.Value = CDec(ie3)
            End If
            Dim ie31 = INIRead(vpath, itemName, "flescala_min")
            If IsNumeric(ie31) Then
                SpinEdit10.Value = CDec(ie31)
            End If

            ' The stored legend choice is a list index; an index outside ListBoxControl1's items
            ' makes SetSelected throw.
            Dim pie = INIRead(vpath, itemName, "pielegenda", "", False, False)
            If IsNumeric(pie) Then
                ListBoxControl1.SetSelected(CInt(pie), True)
            End If

            CheckBox1.Checked = CBool(INIRead(vpath, projeto, "nparametro", "False"))

            ' Cleared after the controls are filled, so no message set while filling them is
            ' shown.
            status.Text = ""

            ' The first two tabs use embedded resources. Tabs 2 to 7 get an icon only when the
            ' matching image exists in the project's imagens folder.
            XtraTabControl1.TabPages(0).ImageOptions.Image = My.Resources.pielabelsdatalabels2_16x16
            XtraTabControl1.TabPages(1).ImageOptions.Image = My.Resources.grafico

            If IO.File.Exists(pastaprojeto & "\imagens\grade.png") Then
                XtraTabControl1.TabPages(2).ImageOptions.Image = Image.FromFile(pastaprojeto & "\imagens\grade.png")
            End If

            If IO.File.Exists(pastaprojeto & "\imagens\gauge.png") Then
                XtraTabControl1.TabPages(3).ImageOptions.Image = Image.FromFile(pastaprojeto & "\imagens\gauge.png")
            End If

            If IO.File.Exists(pastaprojeto & "\imagens\pivot.png") Then
                XtraTabControl1.TabPages(4).ImageOptions.Image = Image.FromFile(pastaprojeto & "\imagens\pivot.png")
            End If

            If IO.File.Exists(pastaprojeto & "\imagens\treemap.png") Then
                XtraTabControl1.TabPages(5).ImageOptions.Image = Image.FromFile(pastaprojeto & "\imagens\treemap.png")
            End If

            If IO.File.Exists(pastaprojeto & "\imagens\textbox.png") Then
                XtraTabControl1.TabPages(6).ImageOptions.Image = Image.FromFile(pastaprojeto & "\imagens\textbox.png")
            End If

            If IO.File.Exists(pastaprojeto & "\imagens\cartao.png") Then
                XtraTabControl1.TabPages(7).ImageOptions.Image = Image.FromFile(pastaprojeto & "\imagens\cartao.png")
            End If

            ' Every tab but the first is hidden, then the checks below reveal the ones for this
            ' kind. They are independent Ifs, so a name containing two markers shows both tabs.
            XtraTabControl1.TabPages(1).PageVisible = False
            XtraTabControl1.TabPages(2).PageVisible = False
            XtraTabControl1.TabPages(3).PageVisible = False
            XtraTabControl1.TabPages(4).PageVisible = False
            XtraTabControl1.TabPages(5).PageVisible = False
            XtraTabControl1.TabPages(6).PageVisible = False
            XtraTabControl1.TabPages(7).PageVisible = False

            ' The test is on the lower-cased component name, so "pieDashboardItem1" contains
            ' "piedashboarditem" and shows tab 1.
            If InStr(LCase(compname), "chartdashboarditem") > 0 Or InStr(LCase(compname), "piedashboarditem") > 0 Then
                XtraTabControl1.TabPages(1).PageVisible = True
                ' The transparency flags are read from sPath under the item's section, one
                ' checkbox per tab.
                CheckBox3.Checked = CBool(INIRead(sPath, itemName, "transparente", "False"))
            End If
            If InStr(LCase(compname), "gaugedashboarditem") > 0 Then
                XtraTabControl1.TabPages(3).PageVisible = True
                CheckBox5.Checked = CBool(INIRead(sPath, itemName, "transparente", "False"))
            End If
            If InStr(LCase(compname), "griddashboarditem") > 0 Then
                XtraTabControl1.TabPages(2).PageVisible = True
            End If
            If InStr(LCase(compname), "pivotdashboarditem") > 0 Then
                XtraTabControl1.TabPages(4).PageVisible = True

                CheckBox6.Checked = CBool(INIRead(sPath, itemName, "transparente", "False"))

            End If
            If InStr(LCase(compname), "treemap") > 0 Then
                XtraTabControl1.TabPages(5).PageVisible = True

                CheckBox7.Checked = CBool(INIRead(sPath, itemName, "transparente", "False"))

            End If

            If InStr(LCase(compname), "textbox") > 0 Then
                XtraTabControl1.TabPages(6).PageVisible = True

                CheckBox8.Checked = CBool(INIRead(sPath, itemName, "transparente", "False"))

            End If

            If InStr(LCase(compname), "carddashboarditem") > 0 Then
                XtraTabControl1.TabPages(7).PageVisible = True

                CheckBox9.Checked = CBool(INIRead(sPath, itemName, "transparente", "False"))

            End If


            ' Chooses by the runtime type of selec rather than by name. Chart and pivot items
            ' share the same four keys but fill different combo boxes.
            If TypeOf selec Is DevExpress.DashboardCommon.ChartDashboardItem Then
                Dim campo = INIRead(vpath, itemName, "campoper")
                comboperg.Text = campo
                campo = INIRead(vpath, itemName, "campoval")
                combovalg.Text = campo
                campo = INIRead(vpath, itemName, "campoval1")
                Combovalg1.Text = campo
                campo = INIRead(vpath, itemName, "campoan")
                comboang.Text = campo


            ElseIf TypeOf selec Is DevExpress.DashboardCommon.PivotDashboardItem Then
                Dim campo = INIRead(vpath, itemName, "campoper")
                ComboBox4.Text = campo
                campo = INIRead(vpath, itemName, "campoval")
                ComboBox3.Text = campo
                campo = INIRead(vpath, itemName, "campoval1")
                ComboBox1.Text = campo
                campo = INIRead(vpath, itemName, "campoan")
                ComboBox2.Text = campo
            End If

        End If


        RadioButton1.Checked = CBool(INIRead(vpath, compname, "radio_atualizar", "False"))

        RadioButton2.Checked = CBool(INIRead(vpath, compname, "radio_editar", "False"))

        RadioButton3.Checked = CBool(INIRead(vpath, compname, "radio_abrir", "False"))

        RadioButton4.Checked = CBool(INIRead(vpath, compname, "radio_limpar", "False"))

        RadioButton5.Checked = CBool(INIRead(vpath, compname, "radio_nenhuma", "False"))

    End Sub

    ''' <summary>
    ''' Builds a comma-separated list of the item's data members for the drill-field dialog. The
    ''' dialog opens even when no item is selected, in which case the list is empty.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click

        Dim str As String = ""

        If selec IsNot Nothing Then
            With selec
                .GetDimensions()
                .GetMeasures()
                Dim countDM
                countDM = .GetDataMembers()

                ' countDM has no declared type, so Count and indexing are resolved at run time. A
                ' comma is added only once text has been collected, so members A and B give "A,B".
                For i As Integer = 0 To countDM.count - 1
                    If Trim(str) <> "" Then
                        str += ","
                    End If
                    str &= countDM(i)
                Next
            End With
        End If
        ' Fills the labels on the shared form_drillcampos instance before showing it modally.
        form_drillcampos.Label3.Text = str
        form_drillcampos.Label2.Text = itemName
        form_drillcampos.ShowDialog()


    End Sub


    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click

        Dim cor As Color
        Dim dlg = New ColorDialog()
        ' A missing or unparsable stored colour is ignored, and the dialog opens with its default
        ' colour.
        Try
            dlg.Color = ColorTranslator.FromHtml(INIRead(vpath, "dash_1", "ttitulo_cor"))

        Catch ex As Exception

        End Try

        If dlg.ShowDialog() = DialogResult.OK Then

            cor = dlg.Color
            ' ToHtml gives "#RRGGBB" or, for a named colour, its name; FromHtml accepts both when
            ' the value is read back.
            INIWrite(vpath, "dash_1", "ttitulo_cor", ColorTranslator.ToHtml(cor))

            status.Text = "Cor salva: " & ColorTranslator.ToHtml(cor)
            ' The button text is re-read from the INI file, so it shows what was actually stored.
            SimpleButton11.Text = "Cor da letra: " & INIRead(vpath, "dash_1", "ttitulo_cor")
        End If
    End Sub


    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click

        Dim cor As Color
        Dim dlg = New ColorDialog()
        Try
            dlg.Color = ColorTranslator.FromHtml(INIRead(vpath, "dash_1", "ttitulo_back"))

        Catch ex As Exception

        End Try

        If dlg.ShowDialog() = DialogResult.OK Then

            cor = dlg.Color
            INIWrite(vpath, "dash_1", "ttitulo_back", ColorTranslator.ToHtml(cor))

            status.Text = "Cor salva: " & ColorTranslator.ToHtml(cor)
            SimpleButton12.Text = "Cor do fundo: " & INIRead(vpath, "dash_1", "ttitulo_back")
        End If
    End Sub
    Private Sub SimpleButton16_Click(sender As Object, e As EventArgs) Handles SimpleButton16.Click

        Dim cor As Color
        Dim dlg = New ColorDialog()
        Dim fonte = Trim(INIRead(vpath, itemName, "groupcolor", "", False, False))

        ' The custom colours are loaded into the dialog before it is shown, and salva_custom
        ' stores them only after OK, so cancelling keeps the saved set unchanged.
        form_grid_fonte.monta_custom("groupcolor", itemName, dlg)

        ' A hex form, with "#" prefixed when missing, is tried first, then a colour name. If both fail, the
        ' dialog keeps its default.
        If fonte <> "" Then
            Try
                dlg.Color = ColorTranslator.FromHtml(If(fonte.StartsWith("#"), fonte, "#" & fonte))

            Catch ex As Exception
                Try
                    dlg.Color = Drawing.Color.FromName(fonte)

                Catch exc As Exception

                End Try
            End Try
        End If
        If dlg.ShowDialog() = DialogResult.OK Then
            cor = dlg.Color
            INIWrite(vpath, itemName, "groupcolor", ColorTranslator.ToHtml(cor))
            ' ngroupcolor records which item the group colour belongs to.
            INIWrite(vpath, itemName, "ngroupcolor", itemName)

            form_grid_fonte.salva_custom("groupcolor", itemName, dlg)

            status.Text = "Cor salva: " & ColorTranslator.ToHtml(cor)
            SimpleButton16.Text = "Cor da letra: " & Trim(INIRead(vpath, itemName, "groupcolor", "", False, False))

        End If
    End Sub
    Private Sub SimpleButton15_Click(sender As Object, e As EventArgs) Handles SimpleButton15.Click

        Dim cor As Color
        Dim dlg = New ColorDialog()
        Dim fonteg = Trim(INIRead(vpath, itemName, "chtfonte_nome", "", False, False))
        ' Follows chtfonte_nome to the section holding the colour, the same indirection used on
        ' load.
        Dim fonte = Trim(INIRead(vpath, fonteg, "chtfonte", "", False, False))

        ' Uses the same custom-colour loading and hex-then-name parsing as the group colour
        ' button.
        form_grid_fonte.monta_custom("chtfonte", itemName, dlg)

        If fonte <> "" Then
            Try
                dlg.Color = ColorTranslator.FromHtml(If(fonte.StartsWith("#"), fonte, "#" & fonte))

            Catch ex As Exception
                Try
                    dlg.Color = Drawing.Color.FromName(fonte)

                Catch exc As Exception

                End Try
            End Try

        End If

        If dlg.ShowDialog() = DialogResult.OK Then
            cor = dlg.Color
            INIWrite(vpath, itemName, "chtfonte", ColorTranslator.ToHtml(cor))
            ' Points chtfonte_nome at the item's own section, so later reads find the colour just
            ' written there.
            INIWrite(vpath, itemName, "chtfonte_nome", itemName)

            form_grid_fonte.salva_custom("chtfonte", itemName, dlg)

            status.Text = "Cor salva: " & ColorTranslator.ToHtml(cor)
            SimpleButton15.Text = "Cor do fundo: " & Trim(INIRead(vpath, itemName, "chtfonte", "", False, False))
        End If
    End Sub
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

        ' Saves immediately, under the same section and key that the load handler reads.
        INIWrite(vpath, itemName, itemName, TextBox1.Text)
        status.Text = "Tooltip aplicado, mas visivel somente em modo cliente!"
    End Sub
    Private Sub ToggleSwitch1_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch1.Toggled
        Dim comp = compname
        Dim op = "nao"
        If ToggleSwitch1.IsOn = True Then
            op = "sim"
        Else
            op = "nao"
        End If
        ' The choice is stored as "sim"/"nao" in the project section, under a key made from the
        ' component name.
        INIWrite(vpath, projeto, "limparfil_" & comp, op)
        If op = "sim" Then
            status.Text = "Status ATIVADO."

        Else
            status.Text = "Status DESATIVADO."
        End If
    End Sub

    ''' <summary>
    ''' Repeats the load handler's name test, so only tree, combo and list items open the
    ''' default-filter dialog.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If InStr(itemName, "treeViewDashboardItem") Or InStr(itemName, "comboBoxDashboardItem") Or InStr(itemName, "listBoxDashboardItem") Then
            form_filtropadrao.Label1.Text = itemName
            form_filtropadrao.ShowDialog()
        End If

    End Sub

    Private Sub SpinEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit1.EditValueChanged

        Dim flsize As String

        ' The decimal value becomes text, so the test below compares strings. "0" equals "0" and
        ' removes the key; "12" sorts after "0" and is saved.
        flsize = SpinEdit1.Value
        If Not IsNumeric(flsize) Or flsize <= "0" Then
            INIDelete(vpath, itemName, "fontefil")

        Else
            INIWrite(vpath, itemName, "fontefil", flsize)
            status.Text = "Fonte salva."

        End If
    End Sub

    Private Sub ToggleSwitch2_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch2.Toggled
        Dim op = "nao"

        If ToggleSwitch2.IsOn = True Then
            op = "sim"

        End If

        ' A single project-wide switch, independent of the selected item.
        INIWrite(vpath, projeto, "drillclick", op)

        If op = "sim" Then
            status.Text = "Popup web ativado."

        Else
            status.Text = "Popup web desativado."
        End If

    End Sub

    Private Sub ToggleSwitch3_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch3.Toggled
        Dim op = "nao"
        Dim comp = compname
        If ToggleSwitch3.IsOn = True Then
            op = "sim"

        End If

        ' A per-item switch, kept in the project section under the component name followed by
        ' "_drillclick".
        INIWrite(vpath, projeto, comp & "_drillclick", op)

        If op = "sim" Then
            status.Text = "Popup web ativado para item: " & comp

        Else
            status.Text = "Popup web desativado para item: " & comp
        End If

    End Sub

End Class
