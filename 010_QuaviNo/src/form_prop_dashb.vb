' Loads and saves the display settings of the dashboard item selected in form1.dash, using INI
' files as the store. On load the form reads keys from the file at vpath, and a few from sPath,
' into toggles, spin edits, text boxes and button captions. It shows only the tab pages that match
' the item's ComponentName, and for a grid item it fills three combos with the grid's columns.
' Each handler writes its own key back as soon as the user acts, so there is no single save step.
' The INI section differs by setting: the dashboard name, projeto, the item's ComponentName, or
' its display Name.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Charts.ChartExceptions
Imports System.Data.OleDb
Imports System.Net.Mail
Imports SA = Sap.Data.SQLAnywhere
Imports System.IO
Imports Recognition.FormDesigner
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Serialization
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Utils.Win
Imports DevExpress.Utils
Imports System.Drawing.Drawing2D
Imports System.Data.Common
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.DashboardCommon

Partial Public Class form_prop_dashb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All reading depends on an item being selected; with none, the form only switches to tab 1
    ''' and every control keeps its designer default.
    ''' </summary>
    Private Sub form_prop_dashb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Propriedades"
        Me.Icon = form1.Icon

        Dim selectedItem As Object
        selectedItem = form1.dash.SelectedDashboardItem
        If Not selectedItem Is Nothing Then
            ' The ComponentName is kept in the form-level itemName, which the tooltip, drill,
            ' filter and color handlers reuse, so it is the INI section or key for most per-item
            ' settings.
            itemName = form1.dash.SelectedDashboardItem.ComponentName
            GroupControl6.Text = "Titulo do item: " & form1.dash.SelectedDashboardItem.Name
            Label1.Text = acha_idioma("Qual tooltip deseja exibir para o item '", Nothing, 0) & form1.dash.SelectedDashboardItem.Name
            ' The tooltip lives in the dashboard's section under a key equal to the component
            ' name, the same place PictureBox1_Click writes it.
            TextBox1.Text = INI.INIRead(vpath, form1.dash.Name, itemName, "", False, False)

            ' Assigns the stored text straight to a Boolean, so this key must hold "True" or
            ' "False", unlike the "sim"/"nao" keys read below.
            ToggleSwitch9.IsOn = INI.INIRead(vpath, form1.dash.SelectedDashboardItem.ComponentName, "total_bold", "False", False, False)

            Dim ntooltip, sobreporlabels As String

            ntooltip = INI.INIRead(vpath, form1.dash.SelectedDashboardItem.ComponentName, "ntooltip", "nao", False, False)
            If ntooltip = "sim" Then
                ToggleSwitch13.IsOn = True
            End If

            sobreporlabels = INI.INIRead(vpath, form1.dash.SelectedDashboardItem.ComponentName, "sobreporlabels", "nao", False, False)
            If sobreporlabels = "sim" Then
                ToggleSwitch12.IsOn = True
            End If

            Dim doc
            doc = "sim"
            ' Stored under the projeto section with the component name in the key, matching what
            ' ToggleSwitch1_Toggled writes.
            Dim limparfil_dash As String = Trim(INI.INIRead(vpath, projeto, "limparfil_" & itemName, "", False, False))
            If limparfil_dash = "sim" Then
                ToggleSwitch1.IsOn = True
            End If

            ' InStr returns a position or 0, and the three results are combined with a bitwise Or,
            ' so the test is true when any name fragment is found. For example,
            ' "comboBoxDashboardItem1" gives 1 Or 0 Or 0 = 1. Only these filter-type items keep
            ' the default-filter button and font panel enabled.
            If (InStr(itemName, "treeViewDashboardItem") Or InStr(itemName, "comboBoxDashboardItem") Or _
                InStr(itemName, "listBoxDashboardItem")) Then

                ' fontefil is kept once per dashboard, not per item, so every filter item shares
                ' this font size.
                Dim ifontefil As String = INI.INIRead(vpath, form1.dash.Name, "fontefil", "", False, False)
                If IsNumeric(ifontefil) Then
                    SpinEdit1.Value = ifontefil
                End If
            Else
                SimpleButton3.Enabled = False
                PanelControl3.Enabled = False
            End If

            ' drillclick is a project-wide switch, while the next key adds the component name to
            ' the key for a per-item switch.
            If Trim(INI.INIRead(vpath, projeto, "drillclick")) = "sim" Then
                ToggleSwitch2.IsOn = True
            End If
            If Trim(INI.INIRead(vpath, projeto, itemName & "_drillclick")) = "sim" Then
                ToggleSwitch3.IsOn = True
            End If

            Dim ntitulo_negrito As String = INI.INIRead(vpath, form1.dash.Name, "ttitulo_negrito")
            If ntitulo_negrito = "sim" Then
                ToggleSwitch4.IsOn = True
            End If

            ' Unlike the title-bold key above, this one sits in the item's own section and uses
            ' "True" rather than "sim".
            Dim lbold As String = INI.INIRead(vpath, itemName, "bold", "False", False, False)
            If lbold = "True" Then
                ToggleSwitch5.IsOn = True
            End If

            Dim ttitulo_font As String = INI.INIRead(vpath, form1.dash.Name, "ttitulo", "", False, False)
            If IsNumeric(ttitulo_font) Then
                SpinEdit2.Value = ttitulo_font
            End If

            Dim groupfontsize As String = INI.INIRead(vpath, itemName, "groupfontsize", "12", False, False)
            If IsNumeric(groupfontsize) Then
                SpinEdit3.Value = groupfontsize
            End If

            ' Button captions show the raw stored color text; an empty key leaves only the label.
            SimpleButton11.Text = "Cor da letra: " & INI.INIRead(vpath, form1.dash.Name, "ttitulo_cor")
            SimpleButton12.Text = "Cor do fundo: " & INI.INIRead(vpath, form1.dash.Name, "ttitulo_back")

            Dim groupcolor As String = Trim(INI.INIRead(vpath, itemName, "groupcolor", "", False, False))
            SimpleButton16.Text = "Cor da letra: " & groupcolor

            Dim chtfonte As String = Trim(INI.INIRead(vpath, itemName, "chtfonte_nome", "", False, False))
            ' The background color is found in two steps: chtfonte_nome in the item's section
            ' names another section, the item's display Name, and chtfonte is read from there, the
            ' same layout SimpleButton15_Click writes.
            SimpleButton15.Text = "Cor do fundo: " & Trim(INI.INIRead(vpath, chtfonte, "chtfonte", "", False, False))
            ' This one switch reads the sPath file rather than vpath, and its default is "True".
            ToggleSwitch6.IsOn = INI.INIRead(sPath, projeto, "comentarios", "True", False, False)

            ToggleSwitch7.IsOn = INI.INIRead(vpath, itemName, "sombra", "False", False, False)

            ' Any non-blank dlabels value turns the switch on; the value itself is not shown.
            If Trim(INI.INIRead(vpath, itemName, "dlabels")) <> "" Then
                ToggleSwitch8.IsOn = True
            End If

            TextBox2.Text = INI.INIRead(vpath, itemName, "rchar", "", False, False)
            ' The same flsize key also fills SpinEdit7 further down, so both editors start from
            ' one stored value.
            Dim tflsize As String = INI.INIRead(vpath, itemName, "flsize", "12", False, False)
            If IsNumeric(tflsize) Then
                SpinEdit4.Value = tflsize
            End If

            TextBox3.Text = INI.INIRead(vpath, itemName, "caracter")

            Dim temposcroll As String = INI.INIRead(vpath, itemName, "temposcroll")
            If IsNumeric(temposcroll) Then
                SpinEdit5.Value = temposcroll
            End If

            Dim scrollvolta As String = INI.INIRead(vpath, itemName, "scrollvolta", "nao", False, False)

            If scrollvolta = "sim" Then
                ToggleSwitch11.IsOn = True
            End If

            Dim flsize As String = INI.INIRead(vpath, itemName, "flsize", "12", False, False)
            If IsNumeric(flsize) Then
                SpinEdit7.Value = flsize
            End If

            Dim flsize_mob As String = INI.INIRead(vpath, itemName, "flsize_mob", "12", False, False)
            If IsNumeric(flsize_mob) Then
                SpinEdit6.Value = flsize_mob
            End If

            Dim flsizep As String = INI.INIRead(vpath, itemName, "flsizep", "12", False, False)
            If IsNumeric(flsizep) Then
                SpinEdit8.Value = flsizep
            End If

            Dim flsizep_mob As String = INI.INIRead(vpath, itemName, "flsizep_mob", "12", False, False)
            If IsNumeric(flsizep_mob) Then
                SpinEdit9.Value = flsizep_mob
            End If

            Dim flangle As String = INI.INIRead(vpath, itemName, "flangle", "", False, False)
            If IsNumeric(flangle) Then
                SpinEdit11.Value = flangle
            End If

            Dim flescala As String = INI.INIRead(vpath, itemName, "flescala")
            If IsNumeric(flescala) Then
                SpinEdit12.Value = flescala
            End If

            Dim flescala_min As String = INI.INIRead(vpath, itemName, "flescala_min")
            If IsNumeric(flescala_min) Then
                SpinEdit10.Value = flescala_min
            End If

            ' The stored number is used as a list index, so it must be within ListBoxControl1's
            ' item count.
            Dim pielegenda As String = INI.INIRead(vpath, itemName, "pielegenda", "", False, False)
            If IsNumeric(pielegenda) Then
                Dim vnum As Integer = pielegenda
                ListBoxControl1.SetSelected(vnum, True)
            End If

            CheckBox1.Checked = INI.INIRead(vpath, projeto, "nparametro", "False", False, False)
            status.Text = ""

            ' Tab page 0 always keeps its embedded icon; the icons for pages 2 to 7 come from the
            ' project's imagens folder and are skipped when a file is absent.
            XtraTabControl1.TabPages(0).ImageOptions.Image = My.Resources.pielabelsdatalabels2_16x16
            XtraTabControl1.TabPages(1).ImageOptions.Image = My.Resources.grafico
            If System.IO.File.Exists(pastaprojeto & "\imagens\grade.png") Then
                XtraTabControl1.TabPages(2).ImageOptions.Image = System.Drawing.Image.FromFile(pastaprojeto & "\imagens\grade.png")
            End If
            If System.IO.File.Exists(pastaprojeto & "\imagens\gauge.png") Then
                XtraTabControl1.TabPages(3).ImageOptions.Image = System.Drawing.Image.FromFile(pastaprojeto & "\imagens\gauge.png")
            End If
            If System.IO.File.Exists(pastaprojeto & "\imagens\pivot.png") Then
                XtraTabControl1.TabPages(4).ImageOptions.Image = System.Drawing.Image.FromFile(pastaprojeto & "\imagens\pivot.png")
            End If
            If System.IO.File.Exists(pastaprojeto & "\imagens\treemap.png") Then
                XtraTabControl1.TabPages(5).ImageOptions.Image = System.Drawing.Image.FromFile(pastaprojeto & "\imagens\treemap.png")
            End If
            If System.IO.File.Exists(pastaprojeto & "\imagens\textbox.png") Then
                XtraTabControl1.TabPages(6).ImageOptions.Image = System.Drawing.Image.FromFile(pastaprojeto & "\imagens\textbox.png")
            End If
            If System.IO.File.Exists(pastaprojeto & "\imagens\cartao.png") Then
                XtraTabControl1.TabPages(7).ImageOptions.Image = System.Drawing.Image.FromFile(pastaprojeto & "\imagens\cartao.png")
            End If

            ' Pages 1 to 7 are hidden first and then shown again by matching fragments of the
            ' lower-cased ComponentName. For example, "pieDashboardItem2" becomes
            ' "piedashboarditem2" and reveals page 1. Each page has its own transparency checkbox,
            ' read from sPath.
            XtraTabControl1.TabPages(1).PageVisible = False
            XtraTabControl1.TabPages(2).PageVisible = False
            XtraTabControl1.TabPages(3).PageVisible = False
            XtraTabControl1.TabPages(4).PageVisible = False
            XtraTabControl1.TabPages(5).PageVisible = False
            XtraTabControl1.TabPages(6).PageVisible = False
            XtraTabControl1.TabPages(7).PageVisible = False
            If InStr(LCase(form1.dash.SelectedDashboardItem.ComponentName), "chartdashboarditem") > 0 Or InStr(LCase(form1.dash.SelectedDashboardItem.ComponentName), "piedashboarditem") > 0 Then
                XtraTabControl1.TabPages(1).PageVisible = True
                CheckBox3.Checked = INI.INIRead(sPath, itemName, "transparente", "False", False, False)
            End If
            If InStr(LCase(form1.dash.SelectedDashboardItem.ComponentName), "griddashboarditem") > 0 Then
                XtraTabControl1.TabPages(2).PageVisible = True
                CheckBox4.Checked = INI.INIRead(sPath, itemName, "transparente", "False", False, False)
            End If
            If InStr(LCase(form1.dash.SelectedDashboardItem.ComponentName), "gaugedashboarditem") > 0 Then
                XtraTabControl1.TabPages(3).PageVisible = True
                CheckBox5.Checked = INI.INIRead(sPath, itemName, "transparente", "False", False, False)
            End If
            If InStr(LCase(form1.dash.SelectedDashboardItem.ComponentName), "pivotdashboarditem") > 0 Then
                XtraTabControl1.TabPages(4).PageVisible = True
                CheckBox6.Checked = INI.INIRead(sPath, itemName, "transparente", "False", False, False)
            End If
            If InStr(LCase(form1.dash.SelectedDashboardItem.ComponentName), "treemap") > 0 Then
                XtraTabControl1.TabPages(5).PageVisible = True
                CheckBox7.Checked = INI.INIRead(sPath, itemName, "transparente", "False", False, False)
            End If
            If InStr(LCase(form1.dash.SelectedDashboardItem.ComponentName), "textbox") > 0 Then
                XtraTabControl1.TabPages(6).PageVisible = True
                CheckBox8.Checked = INI.INIRead(sPath, itemName, "transparente", "False", False, False)
            End If
            If InStr(LCase(form1.dash.SelectedDashboardItem.ComponentName), "carddashboarditem") > 0 Then
                XtraTabControl1.TabPages(7).PageVisible = True
                CheckBox9.Checked = INI.INIRead(sPath, itemName, "transparente", "False", False, False)
            End If

            ' Only a real GridDashboardItem fills the period, value and analysis combos. The
            ' combos are cleared first so their items come only from this grid's current columns.
            If TypeOf selectedItem Is GridDashboardItem Then
                Comboper.Items.Clear()
                Comboval.Items.Clear()
                Comboan.Items.Clear()

                Dim aa As String
                Dim gridItem As GridDashboardItem = TryCast(form1.dash.SelectedDashboardItem, GridDashboardItem)

                For k As Integer = 0 To gridItem.Columns.Count - 1
                    ' A column goes to Comboper when its dimension's data type name contains
                    ' "date" or its display name is "anomes". Every other column is offered to
                    ' both Comboval and Comboan.
                    If (TypeOf gridItem.Columns(k) Is GridDimensionColumn AndAlso LCase(CType(gridItem.Columns(k), GridDimensionColumn).Dimension.DataSourceFieldType.ToString).Contains("date")) Or gridItem.Columns(k).GetDisplayName = "anomes" Then
                        Comboper.Items.Add(gridItem.Columns(k).GetDisplayName)
                    Else
                        Comboval.Items.Add(gridItem.Columns(k).GetDisplayName)
                        Comboan.Items.Add(gridItem.Columns(k).GetDisplayName)
                    End If
                Next

                ' The saved field names are put in as text, so a name that is no longer a column
                ' still shows up in the combo.
                aa = INI.INIRead(vpath, itemName, "campoper")
                Comboper.Text = aa
                aa = INI.INIRead(vpath, itemName, "campoval")
                Comboval.Text = aa
                aa = INI.INIRead(vpath, itemName, "campoan")
                Comboan.Text = aa
            End If
        End If
        ' Runs whether or not an item is selected, so the form always opens on tab 1.
        XtraTabControl1.SelectedTabPageIndex = 1
    End Sub

    ''' <summary>
    ''' Collects the selected data item's data members into one comma-separated string for
    ''' form_drillcampos. With no item, or one that is not a DataDashboardItem, the label gets an
    ''' empty string.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim item As DevExpress.DashboardCommon.DataDashboardItem
        Dim aa As String = ""
        item = TryCast(form1.dash.SelectedDashboardItem, DevExpress.DashboardCommon.DataDashboardItem)

        If Not item Is Nothing Then
            Dim datamembers
            Dim dimensions = item.GetDimensions()
            Dim measures = item.GetMeasures()
            datamembers = item.GetDataMembers()

            'Adiciona as linhas do DataMember
            For i As Integer = 0 To datamembers.count - 1
                ' A comma is added only once aa holds text, so members A and B give "A,B" with no
                ' leading comma.
                If Trim(aa) <> "" Then
                    aa = aa & ","
                End If
                aa = aa & datamembers(i)
            Next
        End If
        form_drillcampos.Label3.Text = aa
        ' Passes the component name so the drill dialog knows which item it edits; ShowDialog
        ' blocks until it closes.
        form_drillcampos.Label2.Text = itemName
        form_drillcampos.ShowDialog()
    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click
        Dim c As New ColorDialog()
        ' A stored value that cannot be parsed, or is missing, is ignored and the dialog opens on
        ' its default color.
        Try
            c.Color = System.Drawing.ColorTranslator.FromHtml(INI.INIRead(vpath, form1.dash.Name, "ttitulo_cor"))
        Catch ex As Exception

        End Try
        If c.ShowDialog() = DialogResult.OK Then
            ' ToHtml stores a known color by name and any other color as "#RRGGBB", and FromHtml
            ' above reads both forms back.
            INI.INIWrite(vpath, form1.dash.Name, "ttitulo_cor", System.Drawing.ColorTranslator.ToHtml(c.Color), False)
            status.Text = "Cor salva: " & System.Drawing.ColorTranslator.ToHtml(c.Color)
            SimpleButton11.Text = "Cor da letra: " & INI.INIRead(vpath, form1.dash.Name, "ttitulo_cor")
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        Dim c As New ColorDialog()
        Try
            c.Color = System.Drawing.ColorTranslator.FromHtml(INI.INIRead(vpath, form1.dash.Name, "ttitulo_back"))
        Catch ex As Exception

        End Try
        If c.ShowDialog() = DialogResult.OK Then
            INI.INIWrite(vpath, form1.dash.Name, "ttitulo_back", System.Drawing.ColorTranslator.ToHtml(c.Color), False)
            status.Text = "Cor salva: " & System.Drawing.ColorTranslator.ToHtml(c.Color)
            SimpleButton12.Text = "Cor do fundo: " & INI.INIRead(vpath, form1.dash.Name, "ttitulo_back")
        End If
    End Sub

    ''' <summary>
    ''' The group text color is saved as Color.Name, which is a plain name for known colors and a
    ''' hex string without "#" otherwise. That is why loading tries a "#" prefix first and then
    ''' falls back to FromName.
    ''' </summary>
    Private Sub SimpleButton16_Click(sender As Object, e As EventArgs) Handles SimpleButton16.Click
        Dim c As New ColorDialog()
        Dim groupcolor As String = Trim(INI.INIRead(vpath, itemName, "groupcolor", "", False, False))
        ' monta_custom runs before the dialog opens and salva_custom only after OK, both keyed by
        ' "groupcolor" and the component name.
        form_grid_cores.monta_custom("groupcolor", itemName, c)
        If groupcolor <> "" Then
            Try
                c.Color = System.Drawing.ColorTranslator.FromHtml("#" & groupcolor)
            Catch ex As Exception
                Try
                    c.Color = System.Drawing.Color.FromName(groupcolor)
                Catch ex2 As Exception

                End Try
            End Try
        End If

        If c.ShowDialog() = DialogResult.OK Then
            INI.INIWrite(vpath, itemName, "groupcolor", c.Color.Name, False)
            ' Also records the item's display Name next to the color in the same section.
            INI.INIWrite(vpath, itemName, "ngroupcolor", form1.dash.SelectedDashboardItem.Name, False)
            form_grid_cores.salva_custom("groupcolor", itemName, c)
            status.Text = "Cor salva."
            SimpleButton16.Text = "Cor da letra: " & Trim(INI.INIRead(vpath, itemName, "groupcolor", "", False, False))
        End If
    End Sub

    ''' <summary>
    ''' Reads the color through the same two-step lookup used on load. On OK it writes chtfonte
    ''' under the item's display Name and points chtfonte_nome at that section, so both keys must
    ''' change together.
    ''' </summary>
    Private Sub SimpleButton15_Click(sender As Object, e As EventArgs) Handles SimpleButton15.Click
        Dim c As New ColorDialog()
        Dim chtfonte_nome As String = Trim(INI.INIRead(vpath, itemName, "chtfonte_nome", "", False, False))
        Dim chtfonte As String = Trim(INI.INIRead(vpath, chtfonte_nome, "chtfonte", "", False, False))
        form_grid_cores.monta_custom("chtfonte", itemName, c)
        If chtfonte <> "" Then
            Try
                c.Color = System.Drawing.ColorTranslator.FromHtml("#" & chtfonte)
            Catch ex As Exception
                Try
                    c.Color = System.Drawing.Color.FromName(chtfonte)
                Catch ex2 As Exception

                End Try
            End Try
        End If
        If c.ShowDialog() = DialogResult.OK Then
            INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.Name, "chtfonte", c.Color.Name, False)
            INI.INIWrite(vpath, itemName, "chtfonte_nome", form1.dash.SelectedDashboardItem.Name, False)
            form_grid_cores.salva_custom("chtfonte", itemName, c)
            status.Text = "Cor salva."
            ' The caption is re-read from the section just written, so it shows what was actually
            ' stored.
            SimpleButton15.Text = "Cor do fundo: " & Trim(INI.INIRead(vpath, form1.dash.SelectedDashboardItem.Name, "chtfonte", "", False, False))
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' carrega_sql runs before the form closes, so the dashboard is reloaded after these
        ' settings are saved.
        form1.carrega_sql("sim", "", "", False, "", "", "", False)
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Saved only when the picture is clicked; editing TextBox1 alone writes nothing.
        INI.INIWrite(vpath, form1.dash.Name, itemName, TextBox1.Text, False)
        status.Text = "Tooltip aplicado, mas visivel somente em modo cliente!"
    End Sub

    Private Sub ToggleSwitch1_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch1.Toggled
        Dim xvalor As String
        If form1.dash.SelectedDashboardItem Is Nothing Then Exit Sub
        ' Re-reads the component name into a local rather than using the form-level itemName, and
        ' leaves early when nothing is selected.
        Dim itemName As String = form1.dash.SelectedDashboardItem.ComponentName
        xvalor = "nao"
        If ToggleSwitch1.IsOn Then
            xvalor = "sim"
        Else
            xvalor = "nao"
        End If
        ' Writes the same projeto/"limparfil_" key that the load reads, as "sim" or "nao".
        INI.INIWrite(vpath, projeto, "limparfil_" & itemName, xvalor, False)
        If xvalor = "sim" Then
            status.Text = "Status ATIVADO."
        Else
            status.Text = "Status DESATIVADO."
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Uses the same three-fragment test as the load, so a non-filter item opens no dialog even
        ' if the button is somehow enabled.
        If (InStr(itemName, "treeViewDashboardItem") Or InStr(itemName, "comboBoxDashboardItem") Or _
                InStr(itemName, "listBoxDashboardItem")) Then
            form_filtropadrao.Label1.Text = itemName
            form_filtropadrao.ShowDialog()
        End If
    End Sub

    Private Sub SpinEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit1.EditValueChanged
        Dim newcol As String = SpinEdit1.Value

        ' A value that is not numeric, or compares at or below "0", removes the dashboard-wide
        ' fontefil key instead of storing it, and status is not updated.
        If IsNumeric(newcol) = False Or newcol <= "0" Then
            INI.INIDelete(vpath, form1.dash.Name, "fontefil")
        Else
            INI.INIWrite(vpath, form1.dash.Name, "fontefil", newcol, False)
            status.Text = "Fonte salva."
        End If
    End Sub


End Class
