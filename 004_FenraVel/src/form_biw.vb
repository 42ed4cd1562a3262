' Configures a query and report design form whose settings live in INI files: query font and
' colors come from the project section of sPath, while per-field colors and custom formats go to
' the vgauge section of vPath. carrega scans sPath for data source names and fills two combo
' boxes. It runs again after the dashboard dialog closes. The query text in TextBox1 is shared
' state: it is handed to helper dialogs through their Tag and replaced by what they return, and it
' is also run to list columns for the expression editor.
Imports System.IO
Imports DevExpress.XtraPivotGrid

Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    Public Sub qfonte()
        ' If the stored font string yields no font, both editors keep their current font.
        Dim xfont As Font = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        If Not xfont Is Nothing Then
            TextBox1.Font = xfont
            MemoEdit1.Font = xfont
        End If
        Dim xfontw As String = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        ' The background setting is first read as a signed ARGB integer (for example -16777216 is
        ' opaque black). If that conversion fails, it is read as a color name such as "White". Any
        ' failure in both attempts leaves the colors unchanged.
        If xfontw <> "" Then
            Try
                MemoEdit1.BackColor = System.Drawing.Color.FromArgb(CInt(xfontw))
                TextBox1.BackColor = System.Drawing.Color.FromArgb(CInt(xfontw))
            Catch ex As Exception
                Try
                    MemoEdit1.BackColor = System.Drawing.Color.FromName(xfontw)
                    TextBox1.BackColor = System.Drawing.Color.FromName(xfontw)

                Catch ex2 As Exception
                End Try
            End Try
        End If
        xfontw = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        ' The text color accepts only the integer ARGB form and has no name fallback, so a value
        ' like "Red" is ignored.
        If xfontw <> "" Then
            Try
                MemoEdit1.ForeColor = System.Drawing.Color.FromArgb(CInt(xfontw))
                TextBox1.ForeColor = System.Drawing.Color.FromArgb(CInt(xfontw))
            Catch ex As Exception
            End Try

        End If

    End Sub


    Private Sub GridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' Column 6 opens conditional formatting for the pivot field named "formula" plus the row
        ' index, so row 2 maps to "formula2". Any exception while building or showing the dialog
        ' is swallowed.
        If e.ColumnIndex = 6 Then
            If Not pivot1 Is Nothing Then
                Dim campo As New PivotGridField
                campo = pivot1.Fields("formula" & Trim(e.RowIndex))
                Try
                    Dim xform As New frmStyle(campo.FieldName, "", Nothing)
                    xform.ShowDialog()
                Catch ex As Exception

                End Try
            Else
                MessageBox.Show(Form.ActiveForm, "Formatação condicional apenas em campos de valores!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub SimpleButton4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        ' All rows are shown again before filtering, so each filter starts from the full list
        ' rather than narrowing the previous one.
        Dim vfiltro = InputBox("Filtro: ")
        Dim Row As DataGridViewRow 'loop all rows
        For Each Row In GridView1.Rows
            Row.Visible = True
        Next
        Dim col As Integer
        ' With no current cell, every row stays visible. Otherwise, rows whose trimmed lowercase
        ' value in that column differs from the filter are hidden. A cancelled prompt returns an
        ' empty string, which keeps only rows whose cell is blank.
        If Not GridView1.CurrentCell Is Nothing Then
            col = GridView1.CurrentCell.ColumnIndex
            If col < 0 Then Exit Sub
            For Each Row In GridView1.Rows
                If Trim(LCase(Row.Cells(col).Value)) <> Trim(LCase(vfiltro)) Then
                    Row.Visible = False
                End If
            Next
        End If
    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        Dim xform As New form_dashb
        xform.bi.Text = vgauge
        xform.textbox1.Text = ComboBox18.Text
        xform.ShowDialog()

        ' After the modal dialog closes, the settings file is reread so both combo lists match its
        ' current content.
        carrega()
    End Sub

    Sub carrega()

        ComboBox18.Items.Clear()
        ComboBox21.Items.Clear()
        ' Encoding.Default reads the file in the system's ANSI code page.
        Dim Reader As New StreamReader(sPath, System.Text.Encoding.Default)


        While Reader.Peek <> -1
            Dim vLinha As String = Reader.ReadLine
            ' Any line containing "nomedatasource" counts, and the text after its first "=" is
            ' trimmed. For example, "nomedatasource3 = Vendas" adds "Vendas". A line without "="
            ' makes InStr return 0, so Mid takes the whole line. Repeated names are added as often
            ' as they appear.
            If InStr(vLinha, "nomedatasource") > 0 Then
                Dim posi As Integer = InStr(vLinha, "=")
                Dim nomeds As String = Mid(vLinha, posi + 1)
                nomeds = Trim(nomeds)
                If Trim(nomeds) <> "" Then
                    ComboBox18.Items.Add(nomeds)
                    ComboBox21.Items.Add(nomeds)
                End If
            End If
        End While
        Reader.Close()
    End Sub


    Private Sub CheckBox34_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox34.CheckedChanged
        If CheckBox34.Checked Then
            Label11.Text = "Caso marque a opção 'Usar como função agregada', use o prefixo _Sum para manter a fórmula, " _
                           & "inclusive nos campos de totais e sub-totais. Exemplo: (valorVendido_Sum * quantidade_Sum)"
        Else
            Label11.Text = ""
        End If

    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If GridView2.CurrentRow Is Nothing Then Exit Sub
        Dim row = GridView2.CurrentRow.Index
        Dim camponome As String = GridView2(0, row).Value
        Dim vcolumns As New Q392033.View
        ' Runs the current query text and turns each result column's type and caption into a
        ' column for the expression editor. If the query returns Nothing, no editor opens.
        Dim vdt As DataTable = roda_query(TextBox1.Text, True)
        If Not vdt Is Nothing Then
            For Each col As DataColumn In vdt.Columns
                vcolumns.Columns.Add(New Q392033.Column(col.DataType, col.Caption))
            Next
            Dim wnd As New DevExpress.XtraEditors.Design.UnboundColumnExpressionEditorForm(New Q392033.ColumnWrapper(vcolumns, camponome), Nothing)
            If wnd.ShowDialog() = DialogResult.OK Then
                ' Only an OK result overwrites column 0 of the current row, the same cell that
                ' supplied the field name.
                GridView2(0, row).Value = wnd.Expression
            End If
        End If
    End Sub

    Private Sub campo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles campo.SelectedIndexChanged
        ' The color is stored per field under the key field name plus "_fontefore", so field
        ' "total" uses "total_fontefore" in the vgauge section of vPath.
        campoletra.Text = INIRead(vPath, vgauge, campo.Text & "_fontefore", "", False, False)
    End Sub

    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        INIWrite(vPath, vgauge, campo.Text & "_fontefore", campoletra.Text, False)
        MsgBox("Cor: " & campoletra.Text & " salva para campo: " & campo.Text)
    End Sub


    Private Sub SimpleButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton8.Click
        ' The query text travels to the dictionary dialog in its Tag. An empty or Nothing Tag on
        ' return compares equal to "" and leaves the query unchanged.
        form_dicn.Tag = TextBox1.Text
        form_dicn.ShowDialog()
        If form_dicn.Tag <> "" Then
            TextBox1.Text = form_dicn.Tag
        End If
    End Sub

    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton7.Click
        ' Same Tag round trip as the dictionary button, using the query builder dialog.
        Form16_qbuilder.Tag = TextBox1.Text
        Form16_qbuilder.ShowDialog()
        If Form16_qbuilder.Tag <> "" Then
            TextBox1.Text = Form16_qbuilder.Tag
        End If
    End Sub

    Private Sub GridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Only column 3 rows whose "decimais" is "Customizado" are handled, and only fields of
        ' type "Texto" may be customized.
        If GridView1.CurrentCell.ColumnIndex = 3 Then
            If DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("decimais"), DataGridViewComboBoxCell).Value = "Customizado" Then
                If DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("tipo"), DataGridViewComboBoxCell).Value <> "Texto" Then
                    MsgBox("Somente campos do tipo TEXTO podem ser customizados.")
                    Exit Sub
                End If
                ' The stored mask is keyed by "customizado_" plus the field's internal name, and
                ' "###.##0,00" is offered when none is stored. A blank or cancelled answer keeps
                ' the previous mask.
                Dim valoratual As String = INIRead(vPath, vgauge, "customizado_" & DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value, "###.##0,00", False, False)
                Dim xval As String = InputBox("Customizar", , valoratual)
                If Trim(xval) <> "" Then
                    INIWrite(vPath, vgauge, "customizado_" & DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value, xval, False)
                    MsgBox("Customização ativada para campo: " & DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs the same steps as GridView1_CellMouseClick when the current cell changes. It first
    ''' exits when there is no current cell, which also happens while the grid clears its selection.
    ''' </summary>
    Private Sub GridView1_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GridView1.CurrentCell Is Nothing Then Exit Sub
        If GridView1.CurrentCell.ColumnIndex = 3 Then
            If DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("decimais"), DataGridViewComboBoxCell).Value = "Customizado" Then
                If DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("tipo"), DataGridViewComboBoxCell).Value <> "Texto" Then
                    MsgBox("Somente campos do tipo TEXTO podem ser customizados.")
                    Exit Sub
                End If
                Dim valoratual As String = INIRead(vPath, vgauge, "customizado_" & DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value, "###.##0,00", False, False)
                Dim xval As String = InputBox("Customizar", , valoratual)
                If Trim(xval) <> "" Then
                    INIWrite(vPath, vgauge, "customizado_" & DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value, xval, False)
                    MsgBox("Customização ativada para campo: " & DirectCast(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value)
                End If
            End If

        End If
    End Sub

    Private Sub EditarConexãoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditarConexãoToolStripMenuItem.Click
        ' Opens the connection dialog modally, so this form waits until it closes.
        form_conexao.ShowDialog()
    End Sub

End Class
