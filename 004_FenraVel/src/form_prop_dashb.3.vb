' Event handlers that turn control changes on a dashboard properties form into INI settings. Most
' handlers write one key under the section named by itemName or compname in the vpath file, some
' remove a key instead, and a few write dashboard-wide keys (dash_1, parametro) or project-wide
' keys (the projeto section in sPath), then report the result in the status label. Other buttons
' fill and open helper dialogs from the live pivot or chart control behind the item selec, or from
' the dashboard colour scheme. itemName, compname and selec must already name the selected item,
' since the keys and control lookups depend on them.
Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Core.Base
Imports DevExpress.XtraGauges.Base
Imports DevExpress.Utils.Menu
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports RestSharp
Imports DevExpress.Utils.DirectXPaint.Svg
Imports DevExpress.XtraPivotGrid
Imports System.Security.Cryptography
Imports DevExpress.Data.Helpers
Imports DevExpress.Drawing
Imports DevExpress.RichEdit.Model
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraMap
Imports DevExpress.XtraScheduler
Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardWin
Imports DevExpress.Utils.DirectXPaint
Imports DevExpress.XtraBars.Docking
Imports DevExpress.Pdf.Native
Imports DevExpress.XtraEditors.Calendar
Imports DevExpress.DXperience.Demos

Partial Public Class form_prop_dashb
    Inherits System.Windows.Forms.Form

    Private Sub ToggleSwitch4_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch4.Toggled
        ' Off stores an empty string rather than a "no" value, so readers of ttitulo_negrito under
        ' dash_1 see either "sim" or "".
        Dim conteudo As String = ""

        If ToggleSwitch4.IsOn = True Then
            conteudo = "sim"
        End If

        If Trim(conteudo) = "sim" Then
            status.Text = "Ativado titulo em negrito!"
        Else
            status.Text = "Desativado titulo em negrito!"
        End If
        INIWrite(vpath, "dash_1", "ttitulo_negrito", conteudo, False)

    End Sub

    Private Sub ToggleSwitch5_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch5.Toggled
        ' The Boolean starts False, so only an on switch changes it; Trim turns it into the text
        ' "True" or "False" for the INI value.
        Dim conteudo As Boolean

        If ToggleSwitch5.IsOn = True Then
            conteudo = True
        End If
        INIWrite(vpath, itemName, "bold", Trim(conteudo), False)

        ' The item's own name is written as the ngroupcolor value, as the group font-size handler
        ' also does.
        INIWrite(vpath, itemName, "ngroupcolor", itemName, False)

        If conteudo = True Then
            status.Text = "Negrito ativado para: " + itemName
        Else
            status.Text = "Negrito desativado!"
        End If
    End Sub

    Private Sub SpinEdit2_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit2.EditValueChanged
        ' The decimal spin value becomes text here, so the test below compares strings. For
        ' example, "14" sorts after "0" and is saved, while "0" or "-3" ('-' sorts before '0')
        ' delete the ttitulo key.
        Dim str As String = SpinEdit2.Value
        If Not IsNumeric(str) Or str <= "0" Then
            INIDelete(vpath, "dash_1", "ttitulo")
        Else
            INIWrite(vpath, "dash_1", "ttitulo", str, False)
        End If

        status.Text = "Tamanho salvo."
    End Sub

    Private Sub SpinEdit3_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit3.EditValueChanged
        ' Only 12 to 50 inclusive is saved; anything outside leaves the previously stored
        ' groupfontsize untouched.
        If SpinEdit3.Value >= 12 And SpinEdit3.Value <= 50 Then
            INIWrite(vpath, itemName, "groupfontsize", SpinEdit3.Value, False)

            INIWrite(vpath, itemName, "ngroupcolor", itemName, False)
            status.Text = "Tamanho da fonte do item: " + itemName + "  salvo."
        Else
            status.Text = "Tamanho inválido, selecione entre 12 e 50."
        End If
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' InputBox returns an empty string on cancel, so cancelling either prompt ends the handler
        ' without writing anything.
        Dim titulo As String = InputBox("Nome parâmetro:", "")
        If Trim(titulo) <> "" Then

            Dim padrao As String = ""
            ' The current default for that parameter name prefills the second prompt, so
            ' re-entering an existing name edits it.
            padrao = INIRead(vpath, "parametro", titulo)

            Dim conteudo As String
            conteudo = InputBox("Conteúdo padrão: ", "", padrao)
            If Trim(conteudo) <> "" Then
                INIWrite(vpath, "parametro", titulo, conteudo, False)
                status.Text = "Parâmetro salvo."
            End If
        End If
    End Sub

    Private Sub ToggleSwitch6_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch6.Toggled
        ' The project-wide comentarios flag in sPath stores the switch state as the text "True" or
        ' "False".
        If ToggleSwitch6.IsOn = True Then
            INIWrite(sPath, projeto, "comentarios", "True", False)
            status.Text = "Comentários desativado!"
        Else
            INIWrite(sPath, projeto, "comentarios", "False", False)
            status.Text = "Comentários ativado!"
        End If

    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click

        Dim fontDialog1 As New FontDialog()

        ' Fonts go through form1.FontFromString and form1.FontToString, so the stored text must
        ' keep the format those two share.
        Dim fonte As String = INIRead(vpath, itemName, "fonte")

        If Trim(fonte) <> "" Then
            fontDialog1.Font = form1.FontFromString(fonte)
        End If


        If fontDialog1.ShowDialog() = DialogResult.OK Then
            INIWrite(vpath, itemName, "fonte", form1.FontToString(fontDialog1.Font), False)
            status.Text = "Fonte salva."
        End If

    End Sub


    Private Sub ToggleSwitch7_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch7.Toggled
        ' The sombra key always holds either "on" or "off".
        Dim conteudo As String = "off"

        If ToggleSwitch7.IsOn = True Then
            conteudo = "on"
        End If

        INIWrite(vpath, itemName, "sombra", conteudo, False)

    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click

        ' cardbackcolor is stored without a leading "#". Known colours are stored by name (e.g.
        ' "Red"), which fails FromHtml as "#Red" and is then tried by Color.FromName. Any colour
        ' that neither call accepts leaves the dialog's default.
        Dim cor As String = Trim(INIRead(vpath, itemName, "cardbackcolor", "", False, False))
        Dim colorDialog1 As New ColorDialog()

        ' monta_custom receives the dialog before it is shown, and salva_custom receives it after
        ' OK, so both calls work on the same dialog instance.
        form_grid_fonte.monta_custom("groupcolor", itemName, colorDialog1)


        If cor <> "" Then
            Try
                colorDialog1.Color = System.Drawing.ColorTranslator.FromHtml("#" & cor)
            Catch ex As Exception
                Try

                    colorDialog1.Color = System.Drawing.Color.FromName(cor)

                Catch exx As Exception

                End Try

            End Try
        End If

        If colorDialog1.ShowDialog() = DialogResult.OK Then

            ' Color.Name gives the known name for named colours and a hex string otherwise,
            ' matching the two parse attempts above.
            INIWrite(vpath, itemName, "cardbackcolor", colorDialog1.Color.Name, False)
            form_grid_fonte.salva_custom("cardbackcolor", itemName, colorDialog1)
        End If
    End Sub

    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        ' Deleting the key, rather than writing a blank value, is how this item reverts to having
        ' no card colour.
        INIDelete(vpath, itemName, "cardbackcolor")
        status.Text = "Cor removida!"
    End Sub




    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click

        ' The gauge field must be set before ShowDialog so the scale dialog opens for this item.
        form_escalas.gauge = itemName
        form_escalas.ShowDialog()

    End Sub

    Private Sub ToggleSwitch8_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch8.Toggled
        If ToggleSwitch8.IsOn = True Then
            ' On writes the marker "desativado", and off removes dlabels, so the key's absence is
            ' the other state.
            INIWrite(vpath, itemName, "dlabels", "desativado", False)
            status.Text = "Label ativado!"
        Else

            INIDelete(vpath, itemName, "dlabels")
            status.Text = "Label desativado!"
        End If
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

        ' Only the blank test trims. A non-blank entry is saved exactly as typed, including any
        ' surrounding spaces.
        If Trim(TextBox2.Text) = "" Then
            INIDelete(vpath, itemName, "rchar")
            status.Text = "Caracter removido."
        Else

            INIWrite(vpath, itemName, "rchar", TextBox2.Text, False)

            status.Text = "Caracter salvo."

        End If

    End Sub

    Private Sub SimpleButton9_Click(sender As Object, e As EventArgs) Handles SimpleButton9.Click

        Dim colorDialog1 As New ColorDialog()

        ' A stored value FromHtml cannot parse is swallowed, and the dialog opens on its default
        ' colour.
        Try
            colorDialog1.Color = System.Drawing.ColorTranslator.FromHtml(INIRead(vpath, itemName, "backcolor"))
        Catch ex As Exception

        End Try


        If colorDialog1.ShowDialog() = DialogResult.OK Then
            ' ToHtml writes "#RRGGBB" or a known colour name. SimpleButton29 writes the same
            ' backcolor key as Color.Name without "#".
            INIWrite(vpath, itemName, "backcolor", ColorTranslator.ToHtml(colorDialog1.Color), False)
            status.Text = "Cor salva."
        End If
    End Sub

    Private Sub SpinEdit4_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit4.EditValueChanged
        ' Saves 8 to 30 inclusive under flsize, the same key SpinEdit7 writes.
        If SpinEdit4.Value >= 8 And SpinEdit4.Value <= 30 Then
            INIWrite(vpath, itemName, "flsize", Trim(SpinEdit4.Value), False)
            status.Text = "Tamanho salvo."
        Else
            status.Text = "Valor inválido! Deve ser entre 8 e 30."
        End If
    End Sub

    Private Sub ToggleSwitch9_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch9.Toggled
        ' Trim converts the switch state to "True" or "False" under the compname section.
        INIWrite(vpath, compname, "total_bold", Trim(ToggleSwitch9.IsOn), False)

        If ToggleSwitch9.IsOn = True Then
            status.Text = "Negrito ativado."
        Else
            status.Text = "Negrito desativado."
        End If
    End Sub

    Private Sub SimpleButton13_Click(sender As Object, e As EventArgs) Handles SimpleButton13.Click

        ' A new font dialog instance is created each time and shown the component name in its
        ' label.
        Dim fo As New form_pivot_font
        fo.Label1.Text = compname
        fo.ShowDialog()
    End Sub

    Private Sub SimpleButton14_Click(sender As Object, e As EventArgs) Handles SimpleButton14.Click
        ' The viewer exposes the real PivotGridControl for the item named by selec; TryCast yields
        ' the pivot only when that control is one.
        Dim pivot As PivotGridControl = TryCast(CType(nform.dash, DevExpress.DashboardWin.Native.IUnderlyingControlProvider).GetUnderlyingControl(selec), DevExpress.XtraPivotGrid.PivotGridControl)

        Dim fo As New form_pivot_column

        fo.GridView2.Rows.Clear()
        ' Disabling auto-generation and clearing columns leaves exactly the two columns added
        ' below.
        fo.GridView2.AutoGenerateColumns = False
        fo.GridView2.Columns.Clear()

        fo.GridView2.Columns.Add("nomecampo", "Coluna")
        fo.GridView2.Columns.Add("tamanho", "Tamanho")

        fo.Label1.Text = compname
        For i As Integer = 0 To pivot.Fields.Count - 1
            ' Only column, row and data area fields are listed, so filter-area and unplaced fields
            ' are skipped.
            If pivot.Fields(i).Area = PivotArea.ColumnArea Or pivot.Fields(i).Area = PivotArea.RowArea Or pivot.Fields(i).Area = PivotArea.DataArea Then
                ' Widths are keyed by caption, e.g. a field captioned "Total" reads "Total_width";
                ' a missing key shows as an empty cell.
                Dim t As String = INIRead(vpath, compname, pivot.Fields(i).Caption & "_width")

                Dim value As String() = {Trim(pivot.Fields(i).Caption), t}
                fo.GridView2.Rows.Add(value)
            End If
        Next

        fo.ShowDialog()
    End Sub

    Private Sub SimpleButton17_Click(sender As Object, e As EventArgs) Handles SimpleButton17.Click
        Dim pivot As PivotGridControl = TryCast(CType(nform.dash, DevExpress.DashboardWin.Native.IUnderlyingControlProvider).GetUnderlyingControl(selec), DevExpress.XtraPivotGrid.PivotGridControl)

        Dim fo As New form_pivot_showv

        fo.GridView2.Rows.Clear()
        fo.GridView2.AutoGenerateColumns = False
        fo.GridView2.Columns.Clear()

        fo.GridView2.Columns.Add("nomecampo", "Coluna")

        Dim checks As New DataGridViewCheckBoxColumn
        checks.HeaderText = acha_idioma("Esconder", Nothing, 0)
        checks.Name = "esconder"
        fo.GridView2.Columns.Add(checks)

        Dim checks1 As New DataGridViewCheckBoxColumn
        checks1.HeaderText = acha_idioma("Esconder Totais", Nothing, 0)
        checks1.Name = "esconderp"
        fo.GridView2.Columns.Add(checks1)

        fo.Label1.Text = compname
        For i As Integer = 0 To pivot.Fields.Count - 1

            ' Only data-area fields are listed, since hiding values and totals applies to
            ' measures.
            If pivot.Fields(i).Area = PivotArea.DataArea Then
                ' Both flags default to the text "False" when the key is missing, filling the two
                ' checkbox columns in order after the caption.
                Dim t As String = INIRead(vpath, compname, pivot.Fields(i).Caption & "_showv", "False", False, False)
                Dim n As String = INIRead(vpath, compname, pivot.Fields(i).Caption & "_showtotals", "False", False, False)

                Dim value As String() = {Trim(pivot.Fields(i).Caption), t, n}
                fo.GridView2.Rows.Add(value)
            End If
        Next

        fo.ShowDialog()
    End Sub


    Private Sub SimpleButton18_Click(sender As Object, e As EventArgs) Handles SimpleButton18.Click
        Dim pivot As PivotGridControl = TryCast(CType(nform.dash, DevExpress.DashboardWin.Native.IUnderlyingControlProvider).GetUnderlyingControl(selec), DevExpress.XtraPivotGrid.PivotGridControl)

        Dim fo As New form_pivot_align

        fo.Label1.Text = compname

        fo.ComboBox3.Items.Clear()
        ' Unlike the width and visibility lists, every field is offered here whatever its area.
        For i As Integer = 0 To pivot.Fields.Count - 1
            fo.ComboBox3.Items.Add(pivot.Fields(i).Caption)

        Next

        ' The dialog opens with the component's stored align value already entered.
        Dim valor As String = INIRead(vpath, compname, "align")
        fo.ComboBox1.Text = valor
        fo.ShowDialog()
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        ' The text is saved as is, even when empty, unlike rchar above, which is deleted when
        ' blank.
        INIWrite(vpath, itemName, "caracter", TextBox3.Text, False)

        status.Text = "Caracter salvo."
    End Sub

    Private Sub ToggleSwitch10_Toggled(sender As Object, e As EventArgs)
        ' nlabel always holds "sim" or "nao".
        Dim conteudo As String = "nao"

        If ToggleSwitch10.IsOn = True Then
            conteudo = "sim"
        End If

        INIWrite(vpath, itemName, "nlabel", conteudo, False)

        If ToggleSwitch10.IsOn = True Then
            status.Text = "Ativado."
        Else
            status.Text = "Desativado."
        End If

    End Sub

    Private Sub SimpleButton29_Click(sender As Object, e As EventArgs) Handles SimpleButton29.Click

        Dim colorDialog1 As New ColorDialog()
        ' Same colour loading as the card colour handler, but for the backcolor key.
        Dim cor As String = Trim(INIRead(vpath, itemName, "backcolor", "", False, False))
        form_grid_fonte.monta_custom("groupcolor", itemName, colorDialog1)
        If cor <> "" Then
            Try
                colorDialog1.Color = System.Drawing.ColorTranslator.FromHtml("#" & cor)
            Catch ex As Exception
                Try
                    colorDialog1.Color = System.Drawing.Color.FromName(cor)
                Catch exx As Exception
                End Try
            End Try
        End If

        ' Here a cancelled dialog also deletes backcolor, so closing without OK removes the stored
        ' colour.
        If colorDialog1.ShowDialog() = DialogResult.OK Then
            INIWrite(vpath, itemName, "backcolor", colorDialog1.Color.Name, False)
            form_grid_fonte.salva_custom("backcolor", itemName, colorDialog1)
            status.Text = "Cor salva."
            ' The colour, converted by form1.corhexa, goes in the ninth argument, alongside
            ' Label1, nomed and the four combo texts; all the other arguments are empty strings.
            SalvarComponenteFormatacao("", Me.Label1.Text, nomed, "", "", "", "", "", form1.corhexa(colorDialog1.Color.Name), "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", Me.comboperg.Text, Me.combovalg.Text, Me.comboang.Text, Me.Combovalg1.Text, "", "", "", "", "")
        Else
            INIDelete(vpath, itemName, "backcolor")
            status.Text = "Cor removida."

        End If
    End Sub

    Private Sub SpinEdit7_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit7.EditValueChanged
        ' Axis argument font size, saved as flsize; 8 to 30 inclusive, and out-of-range values are
        ' not stored.
        If SpinEdit7.Value >= 8 And SpinEdit7.Value <= 30 Then
            INIWrite(vpath, itemName, "flsize", SpinEdit7.Value, False)
            status.Text = "Fonte argumento salvo."
        Else
            status.Text = "Fonte inválido, valor entre 8 e 30."
        End If
    End Sub

    Private Sub SpinEdit6_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit6.EditValueChanged
        ' Mobile variant of the argument font, with the same 8 to 30 rule but its own key.
        If SpinEdit6.Value >= 8 And SpinEdit6.Value <= 30 Then
            INIWrite(vpath, itemName, "flsize_mob", SpinEdit6.Value, False)
            status.Text = "Fonte argumento mobile salvo."
        Else
            status.Text = "Fonte inválido, valor entre 8 e 30."
        End If
    End Sub

    Private Sub SpinEdit8_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit8.EditValueChanged
        ' Point-label font size under flsizep, with the same 8 to 30 rule.
        If SpinEdit8.Value >= 8 And SpinEdit8.Value <= 30 Then
            INIWrite(vpath, itemName, "flsizep", SpinEdit8.Value, False)
            status.Text = "Fonte ptos salvo."
        Else
            status.Text = "Fonte inválido, valor entre 8 e 30."
        End If
    End Sub

    Private Sub SpinEdit9_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit9.EditValueChanged
        ' Mobile point-label font size under flsizep_mob, with the same 8 to 30 rule.
        If SpinEdit9.Value >= 8 And SpinEdit9.Value <= 30 Then
            INIWrite(vpath, itemName, "flsizep_mob", SpinEdit9.Value, False)
            status.Text = "Fonte ptos mobile salvo."
        Else
            status.Text = "Fonte inválido, valor entre 8 e 30."
        End If
    End Sub

    Private Sub SpinEdit11_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit11.EditValueChanged
        ' No range check applies, so any spin value, including negatives, is stored as the angle.
        INIWrite(vpath, itemName, "flangle", SpinEdit11.Value, False)
        status.Text = "Ângulo salvo."
    End Sub

    Private Sub ListBoxControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxControl1.SelectedIndexChanged
        Dim valor As String = ""
        ' Index 0, 1 and 2 map to "n", "m" and "p". Any other index, such as -1 after the
        ' selection is cleared, writes an empty pielegenda.
        Select Case ListBoxControl1.SelectedIndex
            Case 0
                valor = "n"
            Case 1
                valor = "m"
            Case 2
                valor = "p"
        End Select

        INIWrite(vpath, itemName, "pielegenda", valor, False)

        status.Text = "Legenda salva."

    End Sub

    Private Sub SpinEdit12_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit12.EditValueChanged
        ' A scale of 0 or below removes flescala instead of storing it.
        If SpinEdit12.Value > 0 Then
            INIWrite(vpath, itemName, "flescala", SpinEdit12.Value, False)
            status.Text = "Escala salva."
        Else

            INIDelete(vpath, itemName, "flescala")
            status.Text = "Escala removida."
        End If
    End Sub

    Private Sub SimpleButton22_Click(sender As Object, e As EventArgs) Handles SimpleButton22.Click
        ' The chart control behind selec supplies the series names offered in both lists of
        ' form_series.
        Dim chart As DevExpress.XtraCharts.ChartControl = TryCast(CType(nform.dash, DevExpress.DashboardWin.Native.IUnderlyingControlProvider).GetUnderlyingControl(selec), DevExpress.XtraCharts.ChartControl)

        Dim item As String = compname

        ' form_series is reused across calls, so both lists are emptied before refilling to avoid
        ' duplicate series.
        form_series.ListBox1.Items.Clear()
        form_series.ListBox2.Items.Clear()
        ' chartlargura holds series names joined by "|". For example, "A|B" preselects series A
        ' and B, and names matching no series are ignored.
        Dim lista As String() = Split(INIRead(vpath, item, "chartlargura", "", False, False), "|")

        form_series.Label3.Text = item

        For i1 As Integer = 0 To chart.Series.Count - 1
            form_series.ListBox1.Items.Add(chart.Series(i1).Name)
            form_series.ListBox2.Items.Add(chart.Series(i1).Name)
        Next

        For i As Integer = 0 To UBound(lista)
            For i1 As Integer = 0 To form_series.ListBox1.Items.Count - 1
                If Trim(lista(i)) = Trim(form_series.ListBox1.Items(i1)) Then
                    form_series.ListBox1.SetSelected(i1, True)
                End If
            Next
        Next

        ' Width and series count are shown as the raw stored text, without validation.
        form_series.TextBox1.Text = INIRead(vpath, item, "chartlarguran")
        form_series.TextBox2.Text = INIRead(vpath, item, "chartqtdseries")

        ' chartlabel uses the same "|" list format, applied to the second list.
        Dim lista1 As String() = Split(INIRead(vpath, item, "chartlabel", "", False, False), "|")
        For i As Integer = 0 To UBound(lista1)
            For i1 As Integer = 0 To form_series.ListBox2.Items.Count - 1
                If Trim(lista1(i)) = Trim(form_series.ListBox2.Items(i1)) Then
                    form_series.ListBox2.SetSelected(i1, True)
                End If
            Next
        Next

        form_series.ShowDialog()
    End Sub

    Private Sub ToggleSwitch13_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch13.Toggled
        Dim c As String = "nao"

        If ToggleSwitch13.IsOn = True Then
            c = "sim"
        End If

        ' ntooltip is stored per component, not per itemName section.
        INIWrite(vpath, compname, "ntooltip", c, False)

        If c = "sim" Then
            status.Text = "Não mostrar Tooltip ativado."

        Else
            status.Text = "Não mostrar Tooltip desativado."
        End If

    End Sub

    Private Sub SimpleButton23_Click(sender As Object, e As EventArgs) Handles SimpleButton23.Click
        form_paleta.Label3.Text = itemName
        form_paleta.ShowDialog()
    End Sub

    Private Sub SimpleButton24_Click(sender As Object, e As EventArgs) Handles SimpleButton24.Click
        ' The path is recorded only when the current dashboard has scheme entries. This handler
        ' stores the path only; it does not write the XML file.
        If nform.dash.Dashboard.ColorScheme.Count > 0 Then
            ' The path joins pastaprojeto, pasta, "ini", the current tab folder and projeto plus
            ' ".xml".
            Dim caminho As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & ".xml"

            INIWrite(sPath, projeto, "esquemacores", caminho, False)
            status.Text = "Esquema de cores salvo como padrão!"
        Else
            status.Text = "Não existe esquema de cores criado!"

        End If

    End Sub

    Private Sub SimpleButton25_Click(sender As Object, e As EventArgs) Handles SimpleButton25.Click
        Dim caminho As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & ".xml"

        ' Nothing happens, and no status is shown, when no default path is stored or the file no
        ' longer exists.
        Dim padrao As String = INIRead(sPath, projeto, "esquemacores")

        If Trim(padrao) <> "" And File.Exists(padrao) Then
            Try
                ' A temporary designer loads the saved dashboard only to read its colour scheme,
                ' and Using disposes it afterwards.
                Using novoDashboard1 As DashboardDesigner = New DashboardDesigner()
                novoDashboard1.LoadDashboard(padrao)
                ' The current scheme is cleared only when the loaded file has one, so otherwise the
                ' dashboard keeps its own.
                If novoDashboard1.Dashboard.ColorScheme.Count > 0 Then
                    nform.dash.Dashboard.ColorScheme.Clear()

                    For c As Integer = 0 To novoDashboard1.Dashboard.ColorScheme.Count - 1
                        ' Entries are copied one by one in their saved order.
                        nform.dash.Dashboard.ColorScheme.Add(novoDashboard1.Dashboard.ColorScheme(c))
                    Next


                    status.Text = "Esquema de cores padrão carregado!"
                Else
                    status.Text = "Não existe esquema de cores criado!"

                End If
                End Using

            Catch ex As Exception
                ' Load or copy failures are reported in a message box, and the current scheme
                ' stays as it was at the point of failure.
                MsgBox("Erro ao criar esquema de cores: " & ex.Message)
            End Try


        End If

    End Sub

    Private Sub SimpleButton26_Click(sender As Object, e As EventArgs) Handles SimpleButton26.Click

        Dim fo As New form_coresvalores

        fo.gauge = itemName

        Dim painel As Dashboard

        ' In "desenv" mode the editable dashboard nform.dash is used, otherwise nform.dash1. A
        ' missing one ends the handler silently.
        If modo = "desenv" Then
            If nform.dash Is Nothing Then Exit Sub

            painel = nform.dash.Dashboard
        Else
            If nform.dash1 Is Nothing Then Exit Sub

            painel = nform.dash1.Dashboard
        End If


        ' The handler also stops silently when compname is not a chart item in that dashboard.
        Dim itemGrafico As ChartDashboardItem = TryCast(painel.Items(compname), ChartDashboardItem)
        If itemGrafico Is Nothing Then Exit Sub

        fo.ComboBox1.Items.Clear()
        fo.ComboBox2.Items.Clear()

        For i As Integer = 0 To itemGrafico.GetMeasures().Count - 1

            fo.ComboBox2.Items.Add(itemGrafico.GetMeasures()(i).DataMember)

            Dim nome As String = itemGrafico.GetMeasures()(i).ToString()

            ' A measure's display text is added as a second entry only when it differs from its
            ' DataMember, so identical names appear once.
            If Trim(nome) <> Trim(itemGrafico.GetMeasures()(i).DataMember) Then
                fo.ComboBox2.Items.Add(nome)
            End If
        Next

        For i As Integer = 0 To itemGrafico.Arguments.Count - 1
            fo.ComboBox1.Items.Add(itemGrafico.Arguments(i).DataMember)
        Next

        ' The chart item is viewed as a SeriesDashboardItem to reach SeriesDimensions, which are
        ' appended after the arguments in the same combo.
        Dim dataDashboardItem As SeriesDashboardItem = itemGrafico


        For i As Integer = 0 To dataDashboardItem.SeriesDimensions.Count - 1
            fo.ComboBox1.Items.Add(dataDashboardItem.SeriesDimensions(i).DataMember)
        Next


        fo.ShowDialog()


    End Sub

    Private Sub ToggleSwitch12_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch12.Toggled
        Dim c As String = "nao"

        If ToggleSwitch12.IsOn = True Then
            c = "sim"
        End If

        ' Stored as "sim" or "nao" under the compname section.
        INIWrite(vpath, compname, "sobreporlabels", c, False)

        If c = "sim" Then
            status.Text = "Mostrar todos valores ativado."

        Else
            status.Text = "Mostrar todos valores desativado."
        End If
    End Sub

End Class
