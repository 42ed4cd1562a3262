' Event handlers and helpers for a form where the user edits a query, sets per-field formatting
' and picks a data source. Settings go through INIRead and INIWrite: query font and colours come
' from the projeto section of the sPath file, and per-field settings live in the vgauge section of
' the vPath file. carrega rebuilds the two data-source combo boxes from the sPath file, and it
' runs again after the dashboard dialog closes. GridView1 runs the same column-3 customization
' prompt both on cell click and on current-cell change.
Imports System.IO
Imports System.Linq
Imports System.Text
Imports System.Data
Imports System.Data.Sql
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports DevExpress
Imports DevExpress.Data
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils
Imports System.Threading.Thread
Imports System.Data.DataTable
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Design
Imports DevExpress.Charts.Native
Imports Arctorus.Documents
Imports DevExpress.XtraGauges.Win
Imports DevExpress.XtraGauges.Core.Model
Imports DevExpress.XtraGauges.Core.Localization
Imports DevExpress.Charts.Model
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraScheduler.Design
Imports DevExpress.Dashboard
Imports DevExpress.DashboardWin
Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the stored query font and colours to TextBox1 and MemoEdit1. An empty or missing key
    ''' leaves the current setting as it is.
    ''' </summary>
    Public Sub qfonte()

        Dim fonte As Font
        ' The font is applied only when FontFromString returns an object.
        fonte = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        If fonte IsNot Nothing Then
            TextBox1.Font = fonte
            MemoEdit1.Font = fonte
        End If

        Dim retorno As String

        retorno = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)

        If Not retorno = "" Then

            ' The value is first tried as a numeric ARGB, converted implicitly from the string. If
            ' that conversion throws, as it would for a name like "White", it is tried as a colour
            ' name instead.
            Try
                MemoEdit1.BackColor = Color.FromArgb(retorno)
                TextBox1.BackColor = Color.FromArgb(retorno)
            Catch ex2 As Exception

                Try

                    MemoEdit1.BackColor = Color.FromName(retorno)
                    TextBox1.BackColor = Color.FromName(retorno)
                Catch ex4 As Exception


                End Try

            End Try

        End If

        retorno = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)

        If Not retorno = "" Then

            ' Unlike the background, the text colour is only tried as a numeric ARGB. A
            ' non-numeric value is silently ignored.
            Try
                MemoEdit1.ForeColor = Color.FromArgb(retorno)
                TextBox1.ForeColor = Color.FromArgb(retorno)
            Catch ex3 As Exception

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Clicking column 6 opens the style dialog for the pivot field named "formula" plus the row
    ''' index. For example, row 2 opens "formula2". Any exception from the lookup or the dialog is
    ''' swallowed.
    ''' </summary>
    Private Sub GridView2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridView2.CellContentClick

        If e.ColumnIndex = 6 Then
            If pivot1 IsNot Nothing Then
                Dim campo As New DevExpress.XtraPivotGrid.PivotGridField
                campo = pivot1.Fields("formula" & Trim(e.RowIndex))
                Try
                    Dim frms As New frmStyle(campo.FieldName, "", Nothing)
                    frms.ShowDialog()
                Catch ex As Exception

                End Try
            Else
                MessageBox.Show(Form.ActiveForm, "Formatação condicional apenas em campos de valores!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Filters GridView1 on the current cell's column, keeping rows whose trimmed, lower-cased
    ''' value equals the trimmed, lower-cased input.
    ''' </summary>
    Private Sub SimpleButton4_Click_1(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim resp As String
        resp = InputBox("Filtro: ")
        Dim row As DataGridViewRow
        Dim y As Integer
        ' All rows are made visible first, so each filter replaces the previous one. With no
        ' current cell, this simply clears the filter.
        For Each row In GridView1.Rows
            row.Visible = True
        Next
        If GridView1.CurrentCell IsNot Nothing Then
            y = GridView1.CurrentCell.ColumnIndex

            If y < 0 Then Exit Sub

            For Each row In GridView1.Rows
                ' A cancelled or blank input matches only cells whose value trims to an empty
                ' string.
                If Not (Trim(LCase(row.Cells(y).Value)) = Trim(LCase(resp))) Then row.Visible = False
            Next

        End If
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim frms As New form_dashb
        frms.bi.Text = vgauge
        frms.textbox1.Text = ComboBox18.Text
        ' carrega runs after the modal dashboard dialog closes, so the combo boxes reflect the
        ' file as it is then.
        frms.ShowDialog()
        carrega()
    End Sub
    ''' <summary>
    ''' Scans sPath line by line. Any line containing "nomedatasource" adds the trimmed text after
    ''' its first "=" to both combo boxes, so "nomedatasource2 = Vendas" adds "Vendas".
    ''' </summary>
    Public Sub carrega()
        ' Both lists are cleared first so repeated calls don't accumulate entries. A name that
        ' appears on several lines is still added once per line.
        ComboBox18.Items.Clear()
        ComboBox21.Items.Clear()
        Dim objReader As New StreamReader(sPath, System.Text.Encoding.Default)
        ' buffer  to read string
        Dim sLine As String = ""

        Dim achou As Integer
        Dim retorno As String
        Dim resp As String

        While objReader.Peek() <> -1

            retorno = objReader.ReadLine()
            If InStr(retorno, "nomedatasource") > 0 Then
                achou = InStr(retorno, "=")
                ' A line with no "=" makes InStr return 0, so the whole trimmed line is added.
                resp = Trim(Mid(retorno, achou + 1))
                If Not Trim(resp) = "" Then
                    ComboBox18.Items.Add(resp)
                    ComboBox21.Items.Add(resp)
                End If
            End If
            sLine = retorno

        End While
        objReader.Close()

    End Sub

    Private Sub CheckBox34_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox34.CheckedChanged
        If CheckBox34.Checked Then
            Label11.Text = "Caso marque a opção 'Usar como função agregada', use o prefixo _Sum para manter a fórmula, inclusive nos campos de totais e sub-totais. Exemplo: (valorVendido_Sum * quantidade_Sum)"
        Else
            Label11.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Opens the unbound-expression editor for the selected GridView2 row, taking the current
    ''' expression from column 0 and writing it back there on OK.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        If GridView2.CurrentRow Is Nothing Then Exit Sub
        Dim y As Integer
        y = GridView2.CurrentRow.Index
        Dim resultado As System.Data.DataTable
        Dim x As String

        x = GridView2.Item(0, y).Value

        Dim dt As New Q392033.View()

        ' The query in TextBox1 is run only for its schema. Each column's type and caption are
        ' copied so the editor can offer them. If the query returns Nothing, no editor opens.
        resultado = roda_query(TextBox1.Text, True)

        If Not resultado Is Nothing Then
            For Each column As System.Data.DataColumn In resultado.Columns
                dt.Columns.Add(New Q392033.Column(column.DataType, column.Caption))
            Next

            Dim frm = New UnboundColumnExpressionEditorForm(New Q392033.ColumnWrapper(dt, x), Nothing)

            If frm.ShowDialog() = DialogResult.OK Then
                GridView2.Item(0, y).Value = frm.Expression
            End If
        End If

    End Sub

    Private Sub campo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles campo.SelectedIndexChanged
        ' Per-field text colour is stored under the key field name plus "_fontefore". For a field
        ' "total", the key is "total_fontefore".
        campoletra.Text = INIRead(vPath, vgauge, campo.Text + "_fontefore", "", False, False)
    End Sub
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click

        INIWrite(vPath, vgauge, campo.Text + "_fontefore", campoletra.Text, False)
        MsgBox("Cor: " + campoletra.Text + " salva para campo: " + campo.Text)

    End Sub

    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        ' Tag carries the query text into the dialog and back out. If the dialog leaves Tag empty,
        ' TextBox1 keeps its text.
        form_dicn.Tag = TextBox1.Text
        form_dicn.ShowDialog()
        If Not form_dicn.Tag = "" Then
            TextBox1.Text = form_dicn.Tag
        End If

    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click

        ' Uses the same Tag round-trip as the dictionary dialog.
        Form16_qbuilder.Tag = TextBox1.Text
        Form16_qbuilder.ShowDialog()
        If Not Form16_qbuilder.Tag = "" Then
            TextBox1.Text = Form16_qbuilder.Tag
        End If

    End Sub
    ''' <summary>
    ''' In column 3, when decimais is "Customizado", this prompts for a format mask and stores it
    ''' under "customizado_" plus nomeinterno, showing "###.##0,00" if none is saved yet. Only rows
    ''' whose tipo is "Texto" accept it.
    ''' </summary>
    Private Sub GridView1_CellMouseClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridView1.CellClick

        Dim x As String
        If GridView1.CurrentCell.ColumnIndex = 3 Then
            If CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("decimais"), DataGridViewComboBoxCell).Value = "Customizado" Then
                If Not CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("tipo"), DataGridViewComboBoxCell).Value = "Texto" Then
                    MsgBox("Somente campos do tipo TEXTO podem ser customizados.")
                    Exit Sub
                End If

                Dim dtfec1 As String = INIRead(vPath, vgauge, "customizado_" & CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value, "###.##0,00", False, False)

                x = InputBox("Customizar", , dtfec1)
                ' A blank or cancelled input leaves the stored mask unchanged.
                If Not Trim(x) = "" Then
                    INIWrite(vPath, vgauge, "customizado_" & CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value, x, False)

                    MsgBox("Customização ativada para campo: " & CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value)
                    Exit Sub
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Repeats the click handler's prompt when keyboard navigation lands on column 3, and exits
    ''' early when there is no current cell.
    ''' </summary>
    Private Sub GridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles GridView1.CurrentCellChanged
        Dim x As String

        If GridView1.CurrentCell Is Nothing Then Exit Sub
        If GridView1.CurrentCell.ColumnIndex = 3 Then

            If CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("decimais"), DataGridViewComboBoxCell).Value = "Customizado" Then

                If Not CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("tipo"), DataGridViewComboBoxCell).Value = "Texto" Then
                    MsgBox("Somente campos do tipo TEXTO podem ser customizados.")
                    Exit Sub
                End If

                Dim dtfec1 As String = INIRead(vPath, vgauge, "customizado_" & CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value, "###.##0,00", False, False)

                x = InputBox("Customizar", , dtfec1)
                If Not Trim(x) = "" Then
                    INIWrite(vPath, vgauge, "customizado_" & CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value, x, False)

                    MsgBox("Customização ativada para campo: " & CType(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells("nomeinterno"), DataGridViewTextBoxCell).Value)
                    Exit Sub
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Opens the connection editor modally.
    ''' </summary>
    Private Sub EditarConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarConexãoToolStripMenuItem.Click
        form_conexao.ShowDialog()
    End Sub

End Class
