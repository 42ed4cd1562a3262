' Edits the fonts, colors, heights, alignment and scroll settings of one grid component and keeps
' them in the INI file at vpath. Load reads two sections: the one named by Label1.Text holds
' fonts, colors, heights and alignment, and the one named by itemname holds scroll timing and the
' field combos. Font, color and alignment pickers change controls on the form, and preview()
' restyles a three-row sample grid from those controls. Nothing is written until Save, which
' writes every control back to the INI and also passes the web fonts and colors to
' form_prop_dashb.SalvarComponenteFormatacao.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Public Class form_grid_fonte
    Public tipo As String = ""
    ''' <summary>
    ''' INI section for the scroll and field settings (temposcroll, scrollvolta, campo*), separate
    ''' from the Label1.Text section used for fonts and colors.
    ''' </summary>
    Public itemname As String = ""
    ''' <summary>
    ''' Passed as the third argument to form_prop_dashb.SalvarComponenteFormatacao on save.
    ''' </summary>
    Public nomed As String = ""
    Public rv As Boolean = False
    Public compname As String

    ''' <summary>
    ''' Label1.Text is the INI section for every font, color and alignment key read here, so it must
    ''' be set before the form loads. After loading, preview() runs once so the sample grid matches
    ''' the stored values.
    ''' </summary>
    Private Sub form_grid_cor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Fonte e Cores Grid"
        Me.Icon = nform.Icon

        ' Button1/2/3 hold the cell, header and third desktop fonts; Button6/5/4 hold the matching
        ' "_web" fonts. A blank key leaves the designer font on the button.
        Dim retorno = INIRead(vpath, Label1.Text, "cfonte")
        If Trim(retorno) <> "" Then
            Button1.Font = form1.FontFromString(retorno)
        End If
        retorno = INIRead(vpath, Label1.Text, "cfonte_web")
        If Trim(retorno) <> "" Then Button6.Font = form1.FontFromString(retorno)
        Dim retorno1 = INIRead(vpath, Label1.Text, "hfonte")
        If Trim(retorno1) <> "" Then
            Button2.Font = form1.FontFromString(retorno1)
        End If
        retorno1 = INIRead(vpath, Label1.Text, "hfonte_web")
        If Trim(retorno1) <> "" Then Button5.Font = form1.FontFromString(retorno1)
        Dim retorno2 = INIRead(vpath, Label1.Text, "sfonte")
        If Trim(retorno2) <> "" Then
            Button3.Font = form1.FontFromString(retorno2)
        End If
        retorno2 = INIRead(vpath, Label1.Text, "sfonte_web")
        If Trim(retorno2) <> "" Then Button4.Font = form1.FontFromString(retorno2)
        ' The stored text is assigned straight to Checked, so it has to be a Boolean string such
        ' as "True" or "False".
        CheckBox1.Checked = INIRead(vpath, Label1.Text, "transparente", "False", False, False)
        TextBox1.Text = INIRead(vpath, Label1.Text, "hheight")
        TextBox2.Text = INIRead(vpath, Label1.Text, "hheightr")
        ' These labels hold color strings (an HTML hex without "#" or a color name), not display
        ' text. Save writes them back as they are, and preview() parses them.
        Label5.Text = Trim(INIRead(vpath, Label1.Text, "ccfonte", "", False, False))
        Label6.Text = Trim(INIRead(vpath, Label1.Text, "chfonte", "", False, False))
        Label3.Text = Trim(INIRead(vpath, Label1.Text, "rchfonte", "", False, False))
        Label4.Text = Trim(INIRead(vpath, Label1.Text, "rchcfonte", "", False, False))
        Label11.Text = Trim(INIRead(vpath, Label1.Text, "chcfonte", "", False, False))
        '
        Dim alinha = INIRead(vpath, Label1.Text, "gridalign", "Padrão", False, False)
        ' The stored code is shown as its display text. An unrecognised code stays in the box as
        ' raw text, and a blank one shows "Padrão". Example: "TE" becomes "Topo à Esquerda".
        ComboBox1.Text = alinha
        If alinha = "D" Then ComboBox1.Text = "à Direita"
        If alinha = "E" Then ComboBox1.Text = "à Esquerda"
        If alinha = "C" Then ComboBox1.Text = "Centralizado"
        If alinha = "TD" Then ComboBox1.Text = "Topo à Direita"
        If alinha = "TE" Then ComboBox1.Text = "Topo à Esquerda"
        If alinha = "BD" Then ComboBox1.Text = "Abaixo à Direita"
        If alinha = "BE" Then ComboBox1.Text = "Abaixo à Esquerda"
        If Trim(alinha) = "" Then ComboBox1.Text = "Padrão"
        '
        alinha = INIRead(vpath, itemname, "temposcroll")
        If IsNumeric(alinha) Then SpinEdit5.Value = CDec(alinha)
        ' Only the exact string "sim" turns the switch on; any other value leaves it as designed.
        If INIRead(vpath, itemname, "scrollvolta", "nao", False, False) = "sim" Then
            ToggleSwitch11.IsOn = True
        End If
        ' The field combos are restored as text, so a value that is not in their item lists still
        ' shows.
        Dim retorno8 = INIRead(vpath, itemname, "campoper")
        Comboper.Text = retorno8
        retorno8 = INIRead(vpath, itemname, "campoval")
        Comboval.Text = retorno8
        retorno8 = INIRead(vpath, itemname, "campoval1")
        Comboval1.Text = retorno8
        retorno8 = INIRead(vpath, itemname, "campoan")
        Comboan.Text = retorno8
        retorno8 = INIRead(vpath, itemname, "campoan2")
        comboan2.Text = retorno8
        retorno8 = INIRead(vpath, itemname, "campoan3")
        comboan3.Text = retorno8
        preview()
    End Sub
    Private Sub CancelarToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Header font picker. The dialog opens on the current font and calls preview() only when
    ''' confirmed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim fnt As New FontDialog
        fnt.Font = Button2.Font
        If fnt.ShowDialog() = DialogResult.OK Then
            Button2.Font = fnt.Font
            preview()
        End If
    End Sub
    ''' <summary>
    ''' The web fonts (Button4/5/6) do not refresh the preview because preview() styles the sample
    ''' grid only with Button1 and Button2 fonts.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim fnt As New FontDialog
        fnt.Font = Button6.Font
        If fnt.ShowDialog() = DialogResult.OK Then
            Button6.Font = fnt.Font
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim fnt As New FontDialog
        fnt.Font = Button5.Font
        If fnt.ShowDialog() = DialogResult.OK Then
            Button5.Font = fnt.Font
        End If
    End Sub

    ''' <summary>
    ''' Writes every control to the INI, then forwards the web font styles and colors to
    ''' SalvarComponenteFormatacao. The running screen changes only after the user refreshes, as the
    ''' final message says.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' Fonts are stored through form1.FontToString. Load reads them back with
        ' form1.FontFromString under the same keys.
        INIWrite(vpath, Label1.Text, "cfonte_web", form1.FontToString(Button6.Font), False)
        INIWrite(vpath, Label1.Text, "hfonte_web", form1.FontToString(Button5.Font), False)
        INIWrite(vpath, Label1.Text, "sfonte_web", form1.FontToString(Button4.Font), False)
        INIWrite(vpath, Label1.Text, "transparente", CheckBox1.Checked, False)
        INIWrite(vpath, Label1.Text, "cfonte", form1.FontToString(Button1.Font), False)
        INIWrite(vpath, Label1.Text, "hfonte", form1.FontToString(Button2.Font), False)
        INIWrite(vpath, Label1.Text, "sfonte", form1.FontToString(Button3.Font), False)
        ' Heights are saved trimmed but not validated. preview() skips any value that is not
        ' numeric, so bad text is kept but has no effect there.
        INIWrite(vpath, Label1.Text, "hheight", Trim(TextBox1.Text), False)
        INIWrite(vpath, Label1.Text, "hheightr", Trim(TextBox2.Text), False)
        INIWrite(vpath, Label1.Text, "ccfonte", Label5.Text, False)
        INIWrite(vpath, Label1.Text, "chfonte", Label6.Text, False)
        INIWrite(vpath, Label1.Text, "rchfonte", Label3.Text, False)
        INIWrite(vpath, Label1.Text, "rchcfonte", Label4.Text, False)
        INIWrite(vpath, Label1.Text, "chcfonte", Label11.Text, False)
        ' The code is chosen by list position, so ComboBox1's items must stay in this order: 1=D,
        ' 2=E, 3=C, 4=TD, 5=TE, 6=BD, 7=BE. Index 0 or no selection writes an empty value, which
        ' Load shows as "Padrão". Example: index 6 writes "BD".
        Dim alinha As String = ""
        If ComboBox1.SelectedIndex = 1 Then alinha = "D"
        If ComboBox1.SelectedIndex = 2 Then alinha = "E"
        If ComboBox1.SelectedIndex = 3 Then alinha = "C"
        If ComboBox1.SelectedIndex = 4 Then alinha = "TD"
        If ComboBox1.SelectedIndex = 5 Then alinha = "TE"
        If ComboBox1.SelectedIndex = 6 Then alinha = "BD"
        If ComboBox1.SelectedIndex = 7 Then alinha = "BE"
        INIWrite(vpath, Label1.Text, "gridalign", UCase(alinha), False)
        ' Per-column alignment is written only when both a column (ComboBox3) and an alignment
        ' (ComboBox2) are selected. The key becomes "gridalign_" plus the column text, with the
        ' same index-to-code mapping.
        If ComboBox2.SelectedIndex >= 0 And ComboBox3.SelectedIndex >= 0 Then
            alinha = ""
            If ComboBox2.SelectedIndex = 1 Then alinha = "D"
            If ComboBox2.SelectedIndex = 2 Then alinha = "E"
            If ComboBox2.SelectedIndex = 3 Then alinha = "C"
            If ComboBox2.SelectedIndex = 4 Then alinha = "TD"
            If ComboBox2.SelectedIndex = 5 Then alinha = "TE"
            If ComboBox2.SelectedIndex = 6 Then alinha = "BD"
            If ComboBox2.SelectedIndex = 7 Then alinha = "BE"
            INIWrite(vpath, Label1.Text, "gridalign_" & ComboBox3.Text, UCase(alinha), False)
        End If
        ' Scroll return is stored as "sim" or "nao" in the itemname section, the same strings Load
        ' tests.
        Dim scroll As String = "nao"
        If ToggleSwitch11.IsOn = True Then scroll = "sim"
        INIWrite(vpath, itemname, "scrollvolta", scroll, False)
        ' A zero delay deletes the key instead of writing 0. Load then leaves SpinEdit5 at its
        ' designer value.
        If SpinEdit5.Value <= 0 Then
            INIDelete(vpath, itemname, "temposcroll")
        Else
            INIWrite(vpath, itemname, "temposcroll", SpinEdit5.Value, False)
        End If
        scroll = "nao"

        INIWrite(vpath, itemname, "campoper", Comboper.Text, False)
        INIWrite(vpath, itemname, "campoval", Comboval.Text, False)
        INIWrite(vpath, itemname, "campoval1", Comboval1.Text, False)
        INIWrite(vpath, itemname, "campoan", Comboan.Text, False)
        INIWrite(vpath, itemname, "campoan2", comboan2.Text, False)
        INIWrite(vpath, itemname, "campoan3", comboan3.Text, False)
        ' The web fonts (Button6 for cells, Button5 for headers) are the ones passed on. The
        ' desktop fonts are only stored in the INI.
        Dim fntcfonte As Drawing.Font
        fntcfonte = Button6.Font
        Dim fntcfonte1 As Drawing.Font
        fntcfonte1 = Button5.Font
        Dim temscroll As String = "False"
        ' temscroll is the text "True" only when a delay above zero is set. It is passed along
        ' with the raw delay value.
        If SpinEdit5.Value > 0 Then
            temscroll = "True"
        End If
        ' Sizes go through CInt, which rounds half to even, and are then turned into text.
        ' Example: 10.5 pt becomes "10" and 11.5 pt becomes "12". Colors are converted from the
        ' label strings by form1.corhexa.
        form_prop_dashb.SalvarComponenteFormatacao("", Label1.Text, nomed, "", "", "", "", "", "", fntcfonte.Bold, fntcfonte.Italic, fntcfonte.Underline, form1.corhexa(Label5.Text), Trim(CInt(fntcfonte.Size)), "", fntcfonte1.Bold, 'grid font
                                            fntcfonte1.Italic, fntcfonte1.Underline, form1.corhexa(Label6.Text), Trim(CInt(fntcfonte1.Size)), form1.corhexa(Label11.Text), "", "", CheckBox1.Checked, "", "", "", "", "", "", "", "", "", "", "", Comboper.Text, Comboval.Text, Comboan.Text, Comboval1.Text, "", "", SpinEdit5.Value, temscroll, "")
        'REFRESH FONTE
        preview()
        MsgBox("Fonte salva com sucesso. Pressione F5 para atualizar a tela!")
    End Sub

    ''' <summary>
    ''' Deletes only the font, color and height keys of the Label1.Text section. Alignment,
    ''' transparency and the itemname keys stay. The controls keep their current values, so a later
    ''' Save writes them back.
    ''' </summary>
    Private Sub RemoverFormataçõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoverFormataçõesToolStripMenuItem.Click
        If MsgBox("Deseja remover todas as formatações de fontes do componente: " & Label1.Text, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            INIDelete(vpath, Label1.Text, "cfonte")
            INIDelete(vpath, Label1.Text, "cfonte_web")
            INIDelete(vpath, Label1.Text, "hfonte")
            INIDelete(vpath, Label1.Text, "hfonte_web")
            INIDelete(vpath, Label1.Text, "sfonte")
            INIDelete(vpath, Label1.Text, "sfonte_web")
            INIDelete(vpath, Label1.Text, "hheight")
            INIDelete(vpath, Label1.Text, "hheightr")
            INIDelete(vpath, Label1.Text, "ccfonte")
            INIDelete(vpath, Label1.Text, "chfonte")
            INIDelete(vpath, Label1.Text, "rchfonte")
            INIDelete(vpath, Label1.Text, "rchcfonte")
            INIDelete(vpath, Label1.Text, "chcfonte")
            MsgBox("Formatações de fonte excluídas com sucesso!")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim fnt As New FontDialog
        fnt.Font = Button3.Font
        If fnt.ShowDialog() = DialogResult.OK Then
            Button3.Font = fnt.Font
            preview()
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim fnt As New FontDialog
        fnt.Font = Button4.Font
        If fnt.ShowDialog() = DialogResult.OK Then
            Button4.Font = fnt.Font
        End If
    End Sub

    ''' <summary>
    ''' Header text color (Label6, key chfonte). The dialog is seeded with the component's shared
    ''' custom palette and the stored color, and on OK the label and palette are updated.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim cor As New ColorDialog
        ' The seed comes from the INI, not from Label6. A color picked earlier in this session but
        ' not yet saved is therefore not the starting color.
        Dim retorno1 = Trim(INIRead(vpath, Label1.Text, "chfonte", "", False, False))
        monta_custom("button4", Label1.Text, cor)
        ' The stored value is tried first as HTML hex with "#" added, then as a color name.
        ' Example: "Red" fails as "#Red" and is then resolved by Color.FromName. If both fail, the
        ' dialog opens on its default color.
        If retorno1 <> "" Then
            Try
                cor.Color = System.Drawing.ColorTranslator.FromHtml("#" & retorno1)
            Catch ex As Exception
                Try
                    cor.Color = Color.FromName(retorno1)
                Catch exq As Exception

                End Try
            End Try
        End If
        If cor.ShowDialog() = DialogResult.OK Then
            ' Color.Name gives a known name such as "Red" for named colors and a hex ARGB string
            ' otherwise. preview() and Save both take this text as it is.
            Label6.Text = cor.Color.Name
            salva_custom("button4", Label1.Text, cor)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the header color picker, for Label4 and key rchcfonte.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim cor As New ColorDialog
        Dim retorno1 = Trim(INIRead(vpath, Label1.Text, "rchcfonte", "", False, False))
        monta_custom("button9", Label1.Text, cor)
        If retorno1 <> "" Then
            Try
                cor.Color = System.Drawing.ColorTranslator.FromHtml("#" & retorno1)
            Catch ex As Exception
                Try
                    cor.Color = Color.FromName(retorno1)
                Catch exq As Exception

                End Try
            End Try
        End If
        If cor.ShowDialog() = DialogResult.OK Then
            Label4.Text = cor.Color.Name
            salva_custom("button9", Label1.Text, cor)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, for the header background color (Label11, key chcfonte), which preview() applies
    ''' to column headers.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim cor As New ColorDialog
        Dim retorno1 = Trim(INIRead(vpath, Label1.Text, "chcfonte", "", False, False))
        monta_custom("button3", Label1.Text, cor)
        If retorno1 <> "" Then
            Try
                cor.Color = System.Drawing.ColorTranslator.FromHtml("#" & retorno1)
            Catch ex As Exception
                Try
                    cor.Color = Color.FromName(retorno1)
                Catch exq As Exception

                End Try
            End Try
        End If
        If cor.ShowDialog() = DialogResult.OK Then
            Label11.Text = cor.Color.Name
            salva_custom("button3", Label1.Text, cor)
        End If

    End Sub

    ''' <summary>
    ''' Same flow, for the cell text color (Label5, key ccfonte).
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim cor As New ColorDialog
        Dim retorno1 = Trim(INIRead(vpath, Label1.Text, "ccfonte", "", False, False))
        monta_custom("button7", Label1.Text, cor)
        If retorno1 <> "" Then
            Try
                cor.Color = System.Drawing.ColorTranslator.FromHtml("#" & retorno1)
            Catch ex As Exception
                Try
                    cor.Color = Color.FromName(retorno1)
                Catch exq As Exception

                End Try
            End Try
        End If
        If cor.ShowDialog() = DialogResult.OK Then
            Label5.Text = cor.Color.Name
            salva_custom("button7", Label1.Text, cor)
        End If
    End Sub

    ''' <summary>
    ''' Same flow, for Label3 and key rchfonte.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim cor As New ColorDialog
        Dim retorno1 = Trim(INIRead(vpath, Label1.Text, "rchfonte", "", False, False))
        monta_custom("button8", Label1.Text, cor)
        If retorno1 <> "" Then
            Try
                cor.Color = System.Drawing.ColorTranslator.FromHtml("#" & retorno1)
            Catch ex As Exception
                Try
                    cor.Color = Color.FromName(retorno1)
                Catch exq As Exception

                End Try
            End Try
        End If
        If cor.ShowDialog() = DialogResult.OK Then
            Label3.Text = cor.Color.Name
            salva_custom("button8", Label1.Text, cor)
        End If
    End Sub

    ''' <summary>
    ''' Writes each custom color of the dialog as custom_0, custom_1, … under the comp section, then
    ''' refreshes the preview. Every color button passes Label1.Text, so all of them share one
    ''' palette.
    ''' </summary>
    Public Sub salva_custom(nome As String, comp As String, colordialog1 As ColorDialog)
        ' The palette is read into a local array once, and the loop reads from that array.
        Dim cores As Integer() = colordialog1.CustomColors.Clone
        For figure As Integer = 0 To colordialog1.CustomColors.Length - 1 Step 1
            INIWrite(vpath, comp, "custom_" & Trim(figure), Trim(cores(figure)), False)
        Next
        preview()
    End Sub
    ''' <summary>
    ''' Fills the dialog's custom colors from keys custom_0 to custom_15 of the comp section.
    ''' Missing keys get the value passed after the key name.
    ''' </summary>
    Public Sub monta_custom(nome As String, comp As String, colordialog1 As ColorDialog)
        Dim cores(0 To 16) As Integer
        Dim i As Integer
        For i = 0 To 15
            cores(i) = INIRead(vpath, comp, "custom_" & Trim(i), "16777215", False, False)
        Next
        colordialog1.CustomColors = cores
    End Sub

    ''' <summary>
    ''' Shows the stored alignment of the chosen column in ComboBox2. Any missing or unrecognised
    ''' code, including empty, shows "Padrão".
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        Dim retorno = INIRead(vpath, Label1.Text, "gridalign_" & ComboBox3.Text)
        Select Case retorno
            Case "D"
                ComboBox2.Text = "à Direita"
            Case "E"
                ComboBox2.Text = "à Esquerda"
            Case "C"
                ComboBox2.Text = "Centralizado"
            Case "TD"
                ComboBox2.Text = "Topo à Direita"
            Case "TE"
                ComboBox2.Text = "Topo à Esquerda"
            Case "BD"
                ComboBox2.Text = "Abaixo à Direita"
            Case "BE"
                ComboBox2.Text = "Abaixo à Esquerda"
            Case Else
                ComboBox2.Text = "Padrão"
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the sample grid from the current control values. Load, the font and color pickers,
    ''' salva_custom and the alignment combos all call it.
    ''' </summary>
    Sub preview()
        Gridview1.AllowDrop = False
        Gridview1.Enabled = True
        ' Two string columns and three fixed rows give the columns something to style. A new table
        ' is bound on every call.
        Dim tb1 As New DataTable()
        tb1.Columns.Add(New DataColumn("Estado", GetType(String)))
        tb1.Columns.Add(New DataColumn("Capital", GetType(String)))
        Dim linha1 As DataRow = tb1.NewRow()
        linha1(0) = "São Paulo"
        linha1(1) = "São Paulo"
        tb1.Rows.Add(linha1)
        Dim linha2 As DataRow = tb1.NewRow()
        linha2(0) = "Rio de Janeiro"
        linha2(1) = "Rio de Janeiro"
        tb1.Rows.Add(linha2)
        Dim linha3 As DataRow = tb1.NewRow()
        linha3(0) = "Minas Gerais"
        linha3(1) = "Belo Horizonte"
        tb1.Rows.Add(linha3)
        Gridview1.DataSource = tb1
        ' Removing before adding keeps exactly one subscription of each custom-draw handler,
        ' however many times preview() runs. Removing a handler that is not attached does nothing.
        RemoveHandler GridView.CustomDrawColumnHeader, AddressOf form1.GridView1_CustomDrawColumnHeader
        RemoveHandler GridView.CustomDrawFooterCell, AddressOf form1.GridView1_CustomDrawFooterCell
        AddHandler GridView.CustomDrawColumnHeader, AddressOf form1.GridView1_CustomDrawColumnHeader
        AddHandler GridView.CustomDrawFooterCell, AddressOf form1.GridView1_CustomDrawFooterCell
        GridView.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        GridView.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.True
        GridView.OptionsView.ShowGroupPanel = False
        Dim alinha = ""
        Dim escolhido = ComboBox1.ValueMember
        Dim altura = TextBox1.Text
        ' TextBox1 sets the column header height. TextBox2 sets both the row height and the footer
        ' height. Non-numeric text leaves the current heights.
        If IsNumeric(altura) Then GridView.ColumnPanelRowHeight = CInt(altura)
        altura = TextBox2.Text
        If IsNumeric(altura) Then
            GridView.RowHeight = CInt(altura)
            GridView.FooterPanelHeight = CInt(altura)
        End If
        ' Every column gets the same fonts, colors and alignment. The label colors go through the
        ' same hex-then-name parsing as the pickers, and a value that neither parser accepts is
        ' skipped quietly.
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView.Columns
            If Trim(Button1.Font.ToString) <> "" Then col.AppearanceCell.Font = Button1.Font
            If Trim(Button2.Font.ToString) <> "" Then col.AppearanceHeader.Font = Button2.Font
            If Trim(Label5.Text) <> "" Then
                Try
                    col.AppearanceCell.ForeColor = System.Drawing.ColorTranslator.FromHtml("#" & Label5.Text)
                Catch ex As Exception
                    Try
                        col.AppearanceCell.ForeColor = Color.FromName(Label5.Text)
                    Catch exq As Exception
                    End Try
                End Try
            End If
            If Trim(Label6.Text) <> "" Then
                Try
                    col.AppearanceHeader.ForeColor = System.Drawing.ColorTranslator.FromHtml("#" & Label6.Text)
                Catch ex As Exception
                    Try
                        col.AppearanceHeader.ForeColor = Color.FromName(Label6.Text)
                    Catch exq As Exception
                    End Try
                End Try
            End If
            If Trim(Label11.Text) <> "" Then
                Try
                    col.AppearanceHeader.BackColor = System.Drawing.ColorTranslator.FromHtml("#" & Label11.Text)
                Catch ex As Exception
                    Try
                        col.AppearanceHeader.BackColor = Color.FromName(Label11.Text)
                    Catch exq As Exception
                    End Try
                End Try
            End If
            ' Alignment is taken from ComboBox1's position, not from saved text, so the preview
            ' follows the unsaved choice. Example: index 4 gives "TD", which sets Top vertical and
            ' Far horizontal on both cells and headers.
            alinha = ""
            If ComboBox1.SelectedIndex = 1 Then alinha = "D"
            If ComboBox1.SelectedIndex = 2 Then alinha = "E"
            If ComboBox1.SelectedIndex = 3 Then alinha = "C"
            If ComboBox1.SelectedIndex = 4 Then alinha = "TD"
            If ComboBox1.SelectedIndex = 5 Then alinha = "TE"
            If ComboBox1.SelectedIndex = 6 Then alinha = "BD"
            If ComboBox1.SelectedIndex = 7 Then alinha = "BE"
            escolhido = alinha
            If escolhido = "E" Then
                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            ElseIf escolhido = "D" Then
                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            ElseIf escolhido = "BD" Then
                col.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
                col.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            ElseIf escolhido = "BE" Then
                col.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
                col.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            ElseIf escolhido = "TD" Then
                col.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
                col.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            ElseIf escolhido = "TE" Then
                col.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
                col.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
            ElseIf escolhido = "C" Then
                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                col.AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
                col.AppearanceHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
            Else '("P")
                col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns Nothing for blank input or any failure (bad base64, unexpected data, a type the
    ''' binder rejects), because the exception is swallowed and the function ends without a value.
    ''' </summary>
    Public Shared Function FontFromString(ByVal str As String) As Drawing.Font
        Try
            If Trim(str) <> "" Then
                ' The string is base64 text of a binary-serialized Font.
                Using s As New IO.MemoryStream(Convert.FromBase64String(str))
                    Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    ' Type resolution goes through FontBinder, so the stream can only name Font,
                    ' FontStyle and GraphicsUnit.
                    formatter.Binder = New FontBinder()
                    Return formatter.Deserialize(s)
                End Using
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Lets deserialization resolve only three type names, all from System.Drawing's assembly. Any
    ''' other name throws SerializationException, which ends up as Nothing in FontFromString.
    ''' </summary>
    Private NotInheritable Class FontBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            ' Only the full type name is compared. assemblyName is ignored, and the type is always
            ' looked up in the assembly that contains Drawing.Font.
            If typeName = GetType(Drawing.Font).FullName OrElse typeName = GetType(Drawing.FontStyle).FullName OrElse typeName = GetType(Drawing.GraphicsUnit).FullName Then
                Return GetType(Drawing.Font).Assembly.GetType(typeName)
            End If
            Throw New System.Runtime.Serialization.SerializationException("Tipo não permitido: " & typeName)
        End Function
    End Class

    Private Sub PublicarWebToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PublicarWebToolStripMenuItem.Click
        Publicar.ShowDialog()
    End Sub

    ''' <summary>
    ''' Changing the alignment shows the result at once. It is not saved until Save.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        preview()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        preview()
    End Sub

    Private Sub ToggleSwitch14_Toggled(sender As Object, e As EventArgs)
        preview()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim fnt As New FontDialog
        fnt.Font = Button1.Font
        If fnt.ShowDialog() = DialogResult.OK Then
            Button1.Font = fnt.Font
            preview()
        End If
    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
    End Sub

    Private Sub Button7_Click_1(sender As Object, e As EventArgs) Handles Button7.Click
    End Sub
End Class
