' Stores per-dashboard and per-item display settings behind the toggles, spin editors and buttons
' of a dashboard properties form, and opens helper forms for finer settings. Each handler reads
' the control's new state, writes or deletes one or more keys in the INI file at vpath through
' INIWrite, INIRead and INIDelete, and reports the result in the status label. The INI section
' depends on the handler: the project name, the shared itemName, the dashboard name, or the
' selected item's ComponentName on form1.dash. Pivot, grid and chart handlers first get the
' selected item's underlying control, fill a helper form with its fields, columns or series, and
' then show that form modally.
Imports DevExpress.DashboardCommon
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts
Imports DevExpress.DashboardWin.Native
Imports System.Drawing.Drawing2D

Partial Public Class form_prop_dashb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the project-wide "drillclick" flag as "sim" or "nao" in the section named by projeto,
    ''' so any earlier value is replaced.
    ''' </summary>
    Private Sub ToggleSwitch2_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch2.Toggled
        Dim iswitch As Object

        iswitch = "nao"
        If ToggleSwitch2.IsOn Then iswitch = "sim"
        INIWrite(vpath, projeto, "drillclick", iswitch)

        If iswitch = "sim" Then
            status.Text = "Popup web ativado."
        Else
            status.Text = "Popup web desativado."
        End If

    End Sub

    ''' <summary>
    ''' Same flag as ToggleSwitch2_Toggled but per item, with the key prefixed by the selected
    ''' item's ComponentName, e.g. "Grid1_drillclick" for an item named Grid1.
    ''' </summary>
    Private Sub ToggleSwitch3_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch3.Toggled
        Dim iswitch As Object, valor As String

        iswitch = "nao"
        ' Requires a selected dashboard item; its ComponentName becomes part of the key and of the
        ' status text.
        valor = form1.dash.SelectedDashboardItem.ComponentName
        If ToggleSwitch3.IsOn Then iswitch = "sim"
        INI.INIWrite(vpath, projeto, valor + "_drillclick", iswitch)

        If iswitch = "sim" Then
            status.Text = "Popup web ativado para item: " + valor
        Else
            status.Text = "Popup web desativado para item: " + valor
        End If

    End Sub

    ''' <summary>
    ''' The bold-title flag is saved under the dashboard name as "sim" when on and as an empty
    ''' string when off, not as "nao".
    ''' </summary>
    Private Sub ToggleSwitch4_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch4.Toggled
        Dim iswitch As String

        iswitch = ""

        If ToggleSwitch4.IsOn Then iswitch = "sim"

        If Trim(iswitch) = "sim" Then
            status.Text = "Ativado titulo em negrito!"
        Else
            status.Text = "Desativado titulo em negrito!"
        End If

        INI.INIWrite(vpath, form1.dash.Name, "ttitulo_negrito", iswitch)

    End Sub

    ''' <summary>
    ''' iswitch starts as False and becomes True only when the switch is on, so the value written
    ''' through Trim is the text "True" or "False".
    ''' </summary>
    Private Sub ToggleSwitch5_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch5.Toggled

        Dim iswitch As Boolean

        If ToggleSwitch5.IsOn Then iswitch = True

        INIWrite(vpath, itemName, "bold", Trim(iswitch))
        ' Also saves the selected item's Name under itemName, the same key that
        ' SpinEdit3_EditValueChanged writes.
        INIWrite(vpath, itemName, "ngroupcolor", form1.dash.SelectedDashboardItem.Name)

        If iswitch Then
            status.Text = "Negrito ativado para: " & itemName
        Else
            status.Text = "Negrito desativado!"
        End If

    End Sub

    ''' <summary>
    ''' Title size for the whole dashboard; the key is deleted instead of written when the value
    ''' does not pass the check, so no size entry is left behind.
    ''' </summary>
    Private Sub SpinEdit2_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit2.EditValueChanged
        Dim titsize As String

        titsize = SpinEdit2.Value
        If Not IsNumeric(titsize) Or titsize <= "0" Then
            INI.INIDelete(vpath, form1.dash.Name, "ttitulo")
        Else
            INI.INIWrite(vpath, form1.dash.Name, "ttitulo", titsize)
        End If
        status.Text = "Tamanho salvo."

    End Sub

    ''' <summary>
    ''' Only sizes from 12 to 50 inclusive are saved; e.g. 11 writes nothing and only shows the
    ''' range message, leaving any earlier value in the file.
    ''' </summary>
    Private Sub SpinEdit3_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit3.EditValueChanged

        If SpinEdit3.Value >= 12 And SpinEdit3.Value <= 50 Then

            INIWrite(vpath, itemName, "groupfontsize", SpinEdit3.Value)
            INIWrite(vpath, itemName, "ngroupcolor", form1.dash.SelectedDashboardItem.Name)
            status.Text = "Tamanho da fonte do item: " & form1.dash.SelectedDashboardItem.Name & "  salvo."

        Else

            status.Text = "Tamanho inválido, selecione entre 12 e 50."

        End If

    End Sub

    ''' <summary>
    ''' Saves a named default value in the shared "parametro" section; the first prompt picks the
    ''' key and the second edits its value.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click

        Dim nome As String
        Dim valor_def As String

        nome = InputBox("Nome parâmetro:")

        ' A blank or cancelled name ends here, because InputBox returns an empty string on cancel.
        If Trim(nome) = "" Then Exit Sub

        valor_def = INIRead(vpath, "parametro", nome)
        ' The prompt is prefilled with the stored value, so an existing parameter is edited rather
        ' than entered again.
        valor_def = InputBox("Conteúdo padrão: ", , valor_def)

        ' A blank value ends the edit without writing, so this dialog cannot clear a parameter.
        If Trim(valor_def) = "" Then Exit Sub

        INIWrite(vpath, "parametro", nome, valor_def)
        status.Text = "Parâmetro salvo."

    End Sub

    ''' <summary>
    ''' Unlike the other handlers this one writes to the file at sPath, storing "True" or "False"
    ''' under "comentarios" in the project section.
    ''' </summary>
    Private Sub ToggleSwitch6_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch6.Toggled

        If ToggleSwitch6.IsOn Then
            INIWrite(sPath, projeto, "comentarios", "True")
            status.Text = "Comentários desativado!"
        Else
            INIWrite(sPath, projeto, "comentarios", "False")
            status.Text = "Comentários ativado!"
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick the item font; a stored font string is turned into the dialog's starting
    ''' font through form1.FontFromString.
    ''' </summary>
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click

        Dim fontedlg As New FontDialog()
        Dim sfonte As String

        sfonte = INIRead(vpath, itemName, "fonte")

        ' With no stored font the dialog opens with its default font.
        If Not Trim(sfonte) = "" Then
            fontedlg.Font = form1.FontFromString(sfonte)
        End If

        If fontedlg.ShowDialog() = DialogResult.OK Then

            ' The font is saved through form1.FontToString, the counterpart of the FontFromString
            ' call above, so the stored text can be read back next time.
            INIWrite(vpath, itemName, "fonte", form1.FontToString(fontedlg.Font))
            status.Text = "Fonte salva."

        End If

    End Sub

    ''' <summary>
    ''' Stores the item's shadow setting as "on" or "off" with no status message.
    ''' </summary>
    Private Sub ToggleSwitch7_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch7.Toggled
        Dim sombra As String

        sombra = "off"
        If ToggleSwitch7.IsOn Then sombra = "on"
        INIWrite(vpath, itemName, "sombra", sombra)

    End Sub

    ''' <summary>
    ''' Edits the card background colour; monta_custom on form_grid_cores is given the dialog before
    ''' it opens and salva_custom after OK, with the same itemName.
    ''' </summary>
    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click

        Dim scor As String
        Dim colorDialog1 As System.Windows.Forms.ColorDialog

        scor = Trim(INI.INIRead(vpath, itemName, "cardbackcolor", , False, False))
        colorDialog1 = New ColorDialog
        form_grid_cores.monta_custom("groupcolor", itemName, colorDialog1)

        ' The stored value is tried first as an HTML hex colour with "#" prepended; if that throws
        ' it is tried as a known colour name, and if both fail the dialog keeps its default
        ' colour.
        If scor <> "" Then
            Try
                colorDialog1.Color = Drawing.ColorTranslator.FromHtml("#" + scor)
            Catch ex As Exception
                Try
                    colorDialog1.Color = Drawing.Color.FromName(scor)
                Catch ex2 As Exception

                End Try
            End Try
        End If

        If (colorDialog1.ShowDialog() = DialogResult.OK) Then

            ' Saves Color.Name, which is the plain hex or known name that the reading code above
            ' expects without the "#".
            INIWrite(vpath, itemName, "cardbackcolor", colorDialog1.Color.Name)
            form_grid_cores.salva_custom("cardbackcolor", itemName, colorDialog1)

        End If

    End Sub

    ''' <summary>
    ''' Removes only the card background key; the custom colours kept by form_grid_cores are left as
    ''' they are.
    ''' </summary>
    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        INI.INIDelete(vpath, itemName, "cardbackcolor")
        status.Text = "Cor removida!"
    End Sub

    ''' <summary>
    ''' Passes the item name through form_escalas.gauge before showing it, so that form knows which
    ''' item's scales to edit.
    ''' </summary>
    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        form_escalas.gauge = itemName
        form_escalas.ShowDialog()

    End Sub

    ''' <summary>
    ''' When on, "dlabels" is written as "desativado"; when off the key is deleted, so a missing key
    ''' is the default state.
    ''' </summary>
    Private Sub ToggleSwitch8_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch8.Toggled
        If ToggleSwitch8.IsOn Then
            INIWrite(vpath, itemName, "dlabels", "desativado")
            status.Text = "Label ativado!"

        Else
            INIDelete(vpath, itemName, "dlabels")
            status.Text = "Label desativado!"

        End If

    End Sub


    ''' <summary>
    ''' A blank or whitespace-only text deletes "rchar"; any other text is saved exactly as typed,
    ''' spaces included.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

        If Trim(TextBox2.Text) = "" Then
            INIDelete(vpath, itemName, "rchar")
            status.Text = "Caracter removido."
        Else
            INIWrite(vpath, itemName, "rchar", TextBox2.Text)
            status.Text = "Caracter salvo."
        End If

    End Sub

    ''' <summary>
    ''' Reads "backcolor" as an HTML colour; an empty or unparsable value throws, is ignored, and
    ''' the dialog opens with its default colour.
    ''' </summary>
    Private Sub SimpleButton9_Click(sender As Object, e As EventArgs) Handles SimpleButton9.Click
        Dim colorDialog1 As New ColorDialog()

        Try
            colorDialog1.Color = System.Drawing.ColorTranslator.FromHtml(INIRead(vpath, itemName, "backcolor"))
        Catch ex As Exception
            'vacuo
        End Try

        If (colorDialog1.ShowDialog() = DialogResult.OK) Then
            ' Writes the colour in the form ColorTranslator.ToHtml produces, which FromHtml above
            ' reads back. SimpleButton29_Click writes the same key as Color.Name.
            INIWrite(vpath, itemName, "backcolor", Drawing.ColorTranslator.ToHtml(colorDialog1.Color))
            status.Text = "Cor salva."
        End If

    End Sub


    ''' <summary>
    ''' Accepts sizes from 8 to 30 inclusive for "flsize"; e.g. 31 is not saved and only shows the
    ''' range message.
    ''' </summary>
    Private Sub SpinEdit4_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit4.EditValueChanged

        If SpinEdit4.Value >= 8 And SpinEdit4.Value <= 30 Then
            INIWrite(vpath, itemName, "flsize", Trim(SpinEdit4.Value))
            status.Text = "Tamanho salvo."

        Else
            status.Text = "Valor inválido! Deve ser entre 8 e 30."
        End If

    End Sub

    ''' <summary>
    ''' Saves the total bold flag under the selected item's ComponentName as the text "True" or
    ''' "False".
    ''' </summary>
    Private Sub ToggleSwitch9_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch9.Toggled
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "total_bold", Trim(ToggleSwitch9.IsOn))
        If ToggleSwitch9.IsOn Then
            status.Text = "Negrito ativado."

        Else
            status.Text = "Negrito desativado."
        End If
    End Sub

    ''' <summary>
    ''' Opens a new pivot font form labelled with the selected item's ComponentName, which that form
    ''' shows in Label1.
    ''' </summary>
    Private Sub SimpleButton13_Click(sender As Object, e As EventArgs) Handles SimpleButton13.Click
        Dim form_pivot_font As New form_pivot_font

        form_pivot_font.Label1.Text = form1.dash.SelectedDashboardItem.ComponentName
        form_pivot_font.ShowDialog()
    End Sub

    ''' <summary>
    ''' Expects the selected item's underlying control to be a PivotGridControl and lists its
    ''' visible fields with any saved widths for editing.
    ''' </summary>
    Private Sub SimpleButton14_Click(sender As Object, e As EventArgs) Handles SimpleButton14.Click
        Dim ctrl As PivotGridControl = TryCast(CType(form1.dash, IUnderlyingControlProvider).GetUnderlyingControl(form1.dash.SelectedDashboardItem), PivotGridControl)
        Dim form_pivot As form_pivot_column
        Dim a As Integer, coluna As String
        Dim row() As Object

        form_pivot = New form_pivot_column
        ' The grid is cleared and auto-generation turned off so only the two columns added below
        ' exist and rows match them by position.
        form_pivot.GridView2.Rows.Clear()
        form_pivot.GridView2.AutoGenerateColumns = False
        form_pivot.GridView2.Columns.Clear()

        form_pivot.GridView2.Columns.Add("nomecampo", "Coluna")
        form_pivot.GridView2.Columns.Add("tamanho", "Tamanho")
        form_pivot.Label1.Text = form1.dash.SelectedDashboardItem.ComponentName

        For a = 0 To ctrl.Fields.Count - 1
            ' Only fields in the column, row or data areas are listed; fields in other areas are
            ' left out.
            If ctrl.Fields(a).Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea Or ctrl.Fields(a).Area = DevExpress.XtraPivotGrid.PivotArea.RowArea Or ctrl.Fields(a).Area = DevExpress.XtraPivotGrid.PivotArea.DataArea Then
                ' Widths are stored per item under "<caption>_width", e.g. "Total_width" for a
                ' field captioned Total; a missing key gives an empty width cell.
                coluna = INI.INIRead(vpath, form1.dash.SelectedDashboardItem.ComponentName, ctrl.Fields(a).Caption & "_width")
                row = {Trim(ctrl.Fields(a).Caption), coluna}
                form_pivot.GridView2.Rows.Add(row)
            End If
        Next

        form_pivot.ShowDialog()

    End Sub

    ''' <summary>
    ''' Lists the pivot's data-area fields with a hide checkbox whose state comes from
    ''' "&lt;caption&gt;_showv", read with "False" as the fallback.
    ''' </summary>
    Private Sub SimpleButton17_Click(sender As Object, e As EventArgs) Handles SimpleButton17.Click
        Dim cb As DataGridViewCheckBoxColumn
        Dim ctrl As PivotGridControl = TryCast(CType(form1.dash, IUnderlyingControlProvider).GetUnderlyingControl(form1.dash.SelectedDashboardItem), PivotGridControl)
        Dim form_pivot As form_pivot_showv
        Dim a As Integer, coluna As String
        Dim row() As Object

        form_pivot = New form_pivot_showv
        form_pivot.GridView2.Rows.Clear()
        form_pivot.GridView2.AutoGenerateColumns = False
        form_pivot.GridView2.Columns.Clear()

        form_pivot.GridView2.Columns.Add("nomecampo", "Coluna")

        cb = New DataGridViewCheckBoxColumn
        ' The header is passed through acha_idioma, so its text can differ by language.
        cb.HeaderText = acha_idioma("Esconder")
        cb.Name = "esconder"

        form_pivot.GridView2.Columns.Add(cb)

        form_pivot.Label1.Text = form1.dash.SelectedDashboardItem.ComponentName

        For a = 0 To ctrl.Fields.Count - 1

            If ctrl.Fields(a).Area = DevExpress.XtraPivotGrid.PivotArea.DataArea Then

                coluna = INI.INIRead(vpath, form1.dash.SelectedDashboardItem.ComponentName, ctrl.Fields(a).Caption & "_showv", "False")

                ' The second cell takes the stored text, "True" or "False", which fills the
                ' checkbox column.
                row = {Trim(ctrl.Fields(a).Caption), coluna}
                form_pivot.GridView2.Rows.Add(row)

            End If


        Next

        form_pivot.ShowDialog()

    End Sub

    ''' <summary>
    ''' Loads every pivot field caption into ComboBox3, whatever the field's area, and the stored
    ''' "align" value of the selected item into ComboBox1 before showing the alignment form.
    ''' </summary>
    Private Sub SimpleButton18_Click(sender As Object, e As EventArgs) Handles SimpleButton18.Click
        Dim ctrl As PivotGridControl = TryCast(CType(form1.dash, IUnderlyingControlProvider).GetUnderlyingControl(form1.dash.SelectedDashboardItem), PivotGridControl)
        Dim form_pivot_align As form_pivot_align
        Dim a As Integer, coluna As String

        form_pivot_align = New form_pivot_align
        form_pivot_align.Label1.Text = form1.dash.SelectedDashboardItem.ComponentName

        form_pivot_align.ComboBox3.Items.Clear()
        For a = 0 To ctrl.Fields.Count - 1
            form_pivot_align.ComboBox3.Items.Add(ctrl.Fields(a).Caption)
        Next

        coluna = INI.INIRead(vpath, form1.dash.SelectedDashboardItem.ComponentName, "align")

        form_pivot_align.ComboBox1.Text = coluna

        form_pivot_align.ShowDialog()

    End Sub

    ''' <summary>
    ''' Saves TextBox3 text as "caracter" with no blank check, so an empty box saves an empty value
    ''' rather than deleting the key.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        INI.INIWrite(vpath, itemName, "caracter", TextBox3.Text)
        status.Text = "Caracter salvo."
    End Sub

    ''' <summary>
    ''' Stores "nlabel" as "sim" or "nao" under itemName.
    ''' </summary>
    Private Sub ToggleSwitch10_Toggled(sender As Object, e As EventArgs)
        Dim nlabel As Object
        nlabel = "nao"
        If ToggleSwitch10.IsOn Then nlabel = "sim"
        INI.INIWrite(vpath, itemName, "nlabel", nlabel)
        If ToggleSwitch10.IsOn Then
            status.Text = "Ativado."
        Else
            status.Text = "Desativado."
        End If
    End Sub

    ''' <summary>
    ''' Lists only dimension columns of the selected grid item, by their DataMember, for alignment;
    ''' measure columns are skipped.
    ''' </summary>
    Private Sub SimpleButton20_Click(sender As Object, e As EventArgs) Handles SimpleButton20.Click
        Dim form_grid_align As New form_grid_align, a As Integer
        Dim grid As GridDashboardItem
        Dim col As GridDimensionColumn

        form_grid_align.ComboBox3.Items.Clear()

        ' TryCast gives Nothing if the selected item is not a GridDashboardItem, so this handler
        ' expects a grid item to be selected.
        grid = TryCast(form1.dash.SelectedDashboardItem, GridDashboardItem)

        For a = 0 To grid.Columns.Count - 1
            If TypeOf grid.Columns(a) Is GridMeasureColumn Then 'Só dimensão!
                Continue For
            End If
            If TypeOf grid.Columns(a) Is GridDimensionColumn Then
                col = TryCast(grid.Columns(a), GridDimensionColumn)
                form_grid_align.ComboBox3.Items.Add(col.Dimension.DataMember)
            End If
        Next

        form_grid_align.Label1.Text = itemName
        ' tipo "dashb" is passed to the alignment form, the same value given to form_grid_fonte
        ' below.
        form_grid_align.tipo = "dashb"
        form_grid_align.ShowDialog()

    End Sub

    ''' <summary>
    ''' Passes both itemName and the selected item's Name to form_grid_cores through its labels
    ''' before showing it.
    ''' </summary>
    Private Sub SimpleButton19_Click(sender As Object, e As EventArgs) Handles SimpleButton19.Click
        form_grid_cores.Label1.Text = itemName
        form_grid_cores.Label8.Text = form1.dash.SelectedDashboardItem.Name

        form_grid_cores.ShowDialog()

    End Sub


    Private Sub SimpleButton21_Click(sender As Object, e As EventArgs) Handles SimpleButton21.Click
        form_grid_fonte.Label1.Text = itemName
        form_grid_fonte.tipo = "dashb"

        form_grid_fonte.ShowDialog()

    End Sub

    ''' <summary>
    ''' A value of zero or less deletes "temposcroll"; any positive value is saved, e.g. 5 writes
    ''' "5".
    ''' </summary>
    Private Sub SpinEdit5_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit5.EditValueChanged

        If SpinEdit5.Value <= 0 Then
            INI.INIDelete(vpath, itemName, "temposcroll")
            status.Text = "Tempo removido."
        Else
            INI.INIWrite(vpath, itemName, "temposcroll", SpinEdit5.Value)
            status.Text = "Tempo salvo."
        End If

    End Sub

    ''' <summary>
    ''' Stores whether the scroll rotates back as "sim" or "nao".
    ''' </summary>
    Private Sub ToggleSwitch11_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch11.Toggled
        Dim scrollvolta As String

        scrollvolta = "nao"
        If ToggleSwitch11.IsOn Then scrollvolta = "sim"

        INI.INIWrite(vpath, itemName, "scrollvolta", scrollvolta)
        If scrollvolta = "sim" Then
            status.Text = "Rodízio de scroll ativado."

        Else
            status.Text = "Rodízio de scroll desativado."

        End If
    End Sub

    ''' <summary>
    ''' Edits "backcolor" with the same hex-then-name parsing as SimpleButton7_Click, using
    ''' "groupcolor" for the custom colour set up by monta_custom.
    ''' </summary>
    Private Sub SimpleButton29_Click(sender As Object, e As EventArgs) Handles SimpleButton29.Click
        Dim colorDialog1 As New ColorDialog()
        Dim scor As String

        scor = Trim(INI.INIRead(vpath, itemName, "backcolor", , False, False))

        form_grid_cores.monta_custom("groupcolor", itemName, colorDialog1)

        If scor <> "" Then
            Try
                colorDialog1.Color = Drawing.ColorTranslator.FromHtml("#" + scor)
            Catch ex As Exception
                Try
                    colorDialog1.Color = Drawing.Color.FromName(scor)
                Catch ex2 As Exception

                End Try
            End Try

        End If
        ' Closing the dialog any way other than OK deletes "backcolor", so cancelling resets the
        ' item to no background colour.
        If (colorDialog1.ShowDialog() = DialogResult.OK) Then
            INIWrite(vpath, itemName, "backcolor", colorDialog1.Color.Name)
            form_grid_cores.salva_custom("backcolor", itemName, colorDialog1)
            status.Text = "Cor salva."
        Else
            INI.INIDelete(vpath, itemName, "backcolor")
            status.Text = "Cor removida."

        End If

    End Sub

    ''' <summary>
    ''' This handler and SpinEdit4_EditValueChanged write the same "flsize" key under itemName, so
    ''' the one changed last sets the stored value.
    ''' </summary>
    Private Sub SpinEdit7_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit7.EditValueChanged

        If SpinEdit7.Value >= 8 And SpinEdit7.Value <= 30 Then
            INIWrite(vpath, itemName, "flsize", SpinEdit7.Value)
            status.Text = "Fonte argumento salvo."

        Else
            status.Text = "Fonte inválido, valor entre 8 e 30."
        End If

    End Sub

    ''' <summary>
    ''' Mobile argument font size, kept under its own "flsize_mob" key with the same 8 to 30 limit.
    ''' </summary>
    Private Sub SpinEdit6_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit6.EditValueChanged

        If SpinEdit6.Value >= 8 And SpinEdit6.Value <= 30 Then
            INIWrite(vpath, itemName, "flsize_mob", SpinEdit6.Value)
            status.Text = "Fonte argumento mobile salvo."

        Else
            status.Text = "Fonte inválido, valor entre 8 e 30."
        End If

    End Sub

    ''' <summary>
    ''' Point label font size, stored as "flsizep" when it is between 8 and 30.
    ''' </summary>
    Private Sub SpinEdit8_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit8.EditValueChanged

        If SpinEdit8.Value >= 8 And SpinEdit8.Value <= 30 Then
            INIWrite(vpath, itemName, "flsizep", SpinEdit8.Value)
            status.Text = "Fonte ptos salvo."

        Else
            status.Text = "Fonte inválido, valor entre 8 e 30."
        End If

    End Sub

    ''' <summary>
    ''' Mobile point label font size, stored as "flsizep_mob" when it is between 8 and 30.
    ''' </summary>
    Private Sub SpinEdit9_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit9.EditValueChanged

        If SpinEdit9.Value >= 8 And SpinEdit9.Value <= 30 Then
            INIWrite(vpath, itemName, "flsizep_mob", SpinEdit9.Value)
            status.Text = "Fonte ptos mobile salvo."

        Else
            status.Text = "Fonte inválido, valor entre 8 e 30."
        End If

    End Sub

    ''' <summary>
    ''' The angle is saved with no range check.
    ''' </summary>
    Private Sub SpinEdit11_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit11.EditValueChanged
        INI.INIWrite(vpath, itemName, "flangle", SpinEdit11.Value)
        status.Text = "Ângulo salvo."

    End Sub

    ''' <summary>
    ''' Maps the list index to a one-letter legend code; any index outside 0 to 2, such as -1 when
    ''' nothing is selected, writes an empty string.
    ''' </summary>
    Private Sub ListBoxControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxControl1.SelectedIndexChanged
        Dim a As String

        a = ""
        Select Case ListBoxControl1.SelectedIndex
            Case 0
                a = "n" 'Nenhuma legenda
            Case 1
                a = "m" 'No mapa
            Case 2
                a = "p" 'pie e legenda a direita
        End Select

        INI.INIWrite(vpath, itemName, "pielegenda", a)
        status.Text = "Legenda salva."

    End Sub

    ''' <summary>
    ''' Positive values are saved as "flescala"; zero or less removes the key.
    ''' </summary>
    Private Sub SpinEdit12_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit12.EditValueChanged

        If SpinEdit12.Value > 0 Then
            INI.INIWrite(vpath, itemName, "flescala", SpinEdit12.Value)
            status.Text = "Escala salva."

        Else
            INI.INIDelete(vpath, itemName, "flescala")
            status.Text = "Escala removida."

        End If

    End Sub

    ''' <summary>
    ''' Expects a ChartControl under the selected item and fills form_series with its series names
    ''' twice, one list per setting.
    ''' </summary>
    Private Sub SimpleButton22_Click(sender As Object, e As EventArgs) Handles SimpleButton22.Click
        Dim ctrl As ChartControl = TryCast(CType(form1.dash, IUnderlyingControlProvider).GetUnderlyingControl(form1.dash.SelectedDashboardItem), ChartControl)
        Dim a As Integer, componentname As String, linha() As String, inis As String, campo As String, multiplo() As String
        Dim j As Integer, l As Integer, k As Integer, m As Integer

        componentname = form1.dash.SelectedDashboardItem.ComponentName
        form_series.ListBox1.Items.Clear()
        form_series.ListBox2.Items.Clear()

        inis = INI.INIRead(vpath, componentname, "chartlargura", , False, False)
        ' Selected series are stored as names joined by "|", e.g. "Sales|Costs"; splitting gives
        ' the names to select again.
        multiplo = Split(inis, "|")
        form_series.Label3.Text = componentname

        For a = 0 To ctrl.Series.Count - 1

            form_series.ListBox1.Items.Add(ctrl.Series(a).Name)
            form_series.ListBox2.Items.Add(ctrl.Series(a).Name)

        Next

        ' Each stored name is compared with each list entry after trimming both, so "Sales "
        ' matches "Sales"; names with no matching series are ignored.
        For j = 0 To UBound(multiplo)

            For l = 0 To form_series.ListBox1.Items.Count - 1
                If Trim(multiplo(j)) = Trim(form_series.ListBox1.Items(l)) Then
                    form_series.ListBox1.SetSelected(l, True)
                End If
            Next

        Next

        ' Reads the plain text settings into the two text boxes, which stay empty when the keys
        ' are missing.
        form_series.TextBox1.Text = INI.INIRead(vpath, componentname, "chartlarguran")
        form_series.TextBox2.Text = INI.INIRead(vpath, componentname, "chartqtdseries")

        campo = INI.INIRead(vpath, componentname, "chartlabel", , False, False)
        ' The "chartlabel" key uses the same "|" format, and its names select rows in ListBox2.
        linha = Split(campo, "|")

        For k = 0 To UBound(linha)
            For m = 0 To form_series.ListBox2.Items.Count - 1
                If Trim(linha(k)) = Trim(form_series.ListBox2.Items(m)) Then
                    form_series.ListBox2.SetSelected(m, True)
                End If
            Next
        Next

        form_series.ShowDialog()

    End Sub

    ''' <summary>
    ''' "sim" here means the tooltip is hidden for the selected item, as the status text says.
    ''' </summary>
    Private Sub ToggleSwitch13_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch13.Toggled
        Dim nlabel As Object
        nlabel = "nao"
        If ToggleSwitch13.IsOn Then nlabel = "sim"
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "ntooltip", nlabel)
        If nlabel = "sim" Then
            status.Text = "Não mostrar Tooltip ativado."
        Else
            status.Text = "Não mostrar Tooltip desativado."
        End If
    End Sub

    Private Sub SimpleButton23_Click(sender As Object, e As EventArgs) Handles SimpleButton23.Click
        ' Usando uma paleta de cores personalizada na paleta de dados
        form_paleta.Label3.Text = form1.dash.Name
        ' form_paleta gets the dashboard name through Label3 before it is shown.
        form_paleta.ShowDialog()

    End Sub

End Class
