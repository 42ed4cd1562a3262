' Applies the query font and colours from the project INI file, filters grid rows by the current
' column, and opens the dictionary, date-format and scheduler dialogs. It also saves, closes or
' deletes the current BI. Several handlers build file paths, INI sections and command-line
' arguments from the shared values spath, projeto, pasta and vgauge and from the tab page selected
' in form1. Deleting removes the BI's template XML and its layout.ini section, then sets
' form1.indelete and hides the form.
Imports System.IO

Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads three keys from the projeto section of spath: the font, the background colour and the
    ''' text colour. The font is applied to TextBox1 and MemoEdit1 only when FontFromString returns
    ''' an object.
    ''' </summary>
    Public Sub qfonte()
        Dim novaFonte As Font = form1.FontFromString(INI.INIRead(spath, projeto, "query_fonte", "", False, False))
        If Not novaFonte Is Nothing Then
            TextBox1.Font = novaFonte
            MemoEdit1.Font = novaFonte
        End If
        Dim fundo As String = INI.INIRead(spath, projeto, "query_fonte_fundo", "", False, False)
        If fundo <> "" Then
            Try
                ' The string is converted implicitly to an Integer ARGB value, so "-16777216"
                ' (0xFF000000) gives opaque black. A colour name such as "White" fails the
                ' conversion and falls through to Color.FromName.
                MemoEdit1.BackColor = Color.FromArgb(fundo)
                TextBox1.BackColor = Color.FromArgb(fundo)
                TextBox4.BackColor = Color.FromArgb(fundo)
            Catch ex As Exception
                Try
                    MemoEdit1.BackColor = Color.FromName(fundo)
                    TextBox1.BackColor = Color.FromName(fundo)
                    TextBox4.BackColor = Color.FromName(fundo)
                Catch ex1 As Exception

                End Try
            End Try
        End If
        Dim fonte As String = INI.INIRead(spath, projeto, "query_fonte_letras", "", False, False)
        If fonte <> "" Then
            Try
                ' Unlike the background, the text colour has no name fallback, so a value that is
                ' not numeric leaves the text colours unchanged.
                MemoEdit1.ForeColor = Color.FromArgb(fonte)
                TextBox1.ForeColor = Color.FromArgb(fonte)
                TextBox4.ForeColor = Color.FromArgb(fonte)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Enables the query text box, its button and TextBox3 together.
    ''' </summary>
    Private Sub CheckBox33_CheckedChanged(sender As Object, e As EventArgs)
        TextBox1.Enabled = True
        SimpleButton1.Enabled = True
        TextBox3.Enabled = True

    End Sub
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub SimpleButton4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        ' Obtém o valor do filtro desejado
        Dim valorFilto As String = InputBox("Filtro: ")
        ' Every row is made visible first, so each new filter starts from the full set of rows
        ' rather than narrowing the previous result.
        For Each row As DataGridViewRow In Me.GridView1.Rows
            ' Define como visível inicialmente
            row.Visible = True
        Next
        ' -1 means there is no current cell; in that case the method returns with every row left
        ' visible.
        Dim columnIndex As Integer = -1
        ' Obtém o índice da coluna selecionada
        If Me.GridView1.CurrentCell IsNot Nothing Then
            columnIndex = Me.GridView1.CurrentCell.ColumnIndex
        End If
        ' Verifica se a coluna foi encontrada
        If columnIndex >= 0 Then
            ' Aplica o filtro
            For Each row As DataGridViewRow In GridView1.Rows
                ' The match is exact but ignores case and outer spaces, so a cell " ABC " passes
                ' the filter "abc" while "abcd" does not. An empty filter, which InputBox also
                ' returns on Cancel, keeps only rows whose trimmed cell text is empty.
                Dim valorCelula As String = LCase(row.Cells(columnIndex).Value)
                ' Verifica se o valor na coluna corresponde ao valor do filtro
                If Trim(valorCelula) <> Trim(LCase(valorFilto)) Then
                    row.Visible = False
                End If
            Next
        Else
            Return
        End If
    End Sub
    Public Sub carrega()
    End Sub

    Private Sub SimpleButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton7.Click
        ' The current query text travels to Form_dic through its Tag. A non-empty Tag after the
        ' dialog closes replaces the query, and an empty one leaves it as it was.
        Form_dic.Tag = TextBox1.Text
        Form_dic.ShowDialog()

        If Form_dic.Tag <> "" Then
            TextBox1.Text = Form_dic.Tag
        End If

    End Sub

    ''' <summary>
    ''' Builds a schtasks /create command. The task name comes from TextBox7 with quotes removed,
    ''' and the task runs quavinoapp.exe from the startup folder with the argument
    ''' cliente/&lt;projeto&gt;/criacubo:tabpage&lt;n&gt;/&lt;vgauge&gt;. Because + binds tighter
    ''' than &amp;, a selected index of 2 gives "tabpage3". Any exception ends the method without a
    ''' message.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' Caminho para o programa schtasks.exe
            Dim schtasksPath As String = Environment.GetFolderPath(Environment.SpecialFolder.SystemX86) & "\schtasks.exe"

            ' Criar um novo processo para executar o comando
            Dim processo As New Process

            'nome do programa
            processo.StartInfo.FileName = schtasksPath

            ' Definir os argumentos do comando
            processo.StartInfo.Arguments = "/create /tn """ & TextBox7.Text.Replace("""", "") & """ /TR ""\""" & Application.StartupPath & "\quavinoapp.exe\"" \""" & "cliente/" + Trim(projeto) & "/criacubo:" & Trim("tabpage" & form1.TabControl1.SelectedTabPageIndex + 1) & "/" & Trim(vgauge) & "\"""""


            ' Iniciar o processo
            processo.Start()
        Catch ex As Exception
            Exit Sub

        End Try
    End Sub

    Private Sub GridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridView1.CellContentClick
        ' Header clicks (row -1) are ignored. Only columns 10 and 12 react, and only when the
        ' row's "tipo" combo cell holds "Data".
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 10 Or e.ColumnIndex = 12 Then
                If DirectCast(GridView1.Rows(e.RowIndex).Cells("tipo"), DataGridViewComboBoxCell).Value = "Data" Then
                    ' Saves before frmData opens. The dialog receives the BI name, Label1's text,
                    ' CheckBox20's state and the row's first cell.
                    salvar()
                    Try

                        Dim forms_data = New frmData
                        forms_data.nbi = TextBox7.Text
                        forms_data.nfi = Label1.Text
                        forms_data.CheckBox1.Checked = CheckBox20.Checked
                        forms_data.Label1.Text = GridView1.Rows(e.RowIndex).Cells(0).Value

                        forms_data.ShowDialog()
                    Catch ex As Exception
                        MessageBox.Show(Me, ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    ' Clicking those columns on a row of any other type only shows an
                    ' informational message.
                    MessageBox.Show(ActiveForm, acha_idioma("Formatação de Data apenas em campos de Data!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        salvar()

    End Sub


    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Closes only when salvar reports success, so a failed save keeps the form open.
        If salvar() Then
            Me.Close()
        End If

    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click

        ' Closes without saving.
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        If MessageBox.Show(ActiveForm, "Tem certeza que deseja excluir o BI " & vgauge & " ?", projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Deletes the BI's template from pasta\Templates under the startup folder before its
            ' layout section is removed.
            File.Delete(Application.StartupPath & "\" & pasta & "\Templates\" & vgauge & ".xml")
            ' Obtém o índice da aba selecionada
            Dim vpage = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
            ' The default tab comes from form1's selected index. A positive number returned by
            ' acha_tabn for tabp.Text overrides it, and 0 or a failed conversion keeps the
            ' default.
            Try
                Dim numero As Integer = Trim(form1.acha_tabn(tabp.Text))
                If numero > 0 Then
                    vpage = "Tabpage" & Trim(numero)
                End If
            Catch ex As Exception

            End Try

            ' Removes the section named vgauge from that tab's layout.ini.
            INI.INIDeleteSec(Application.StartupPath & "\" & pasta & "\ini\" & vpage & "\layout.ini", vgauge)
            status1.Text = "BI excluido."
            ' Flags the deletion on form1 and hides this form rather than closing it.
            form1.indelete = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Each import item sets Open1's title, start folder and a wildcard file name, then shows the
    ''' dialog. Its result is not checked here.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        status1.Text = "Atenção, a primeira linha da sua planilha deve conter as colunas!"
        Open1.Title = "Selecione uma planilha (xls)"
        Open1.InitialDirectory = Application.StartupPath & "\"
        Open1.FileName = ("*.xls")
        Open1.ShowDialog()

    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        status1.Text = "Atenção, a primeira linha da sua planilha deve conter as colunas!"
        Open1.Title = "Selecione uma planilha (xlsx)"
        Open1.InitialDirectory = Application.StartupPath & "\"
        Open1.FileName = ("*.xlsx")
        Open1.ShowDialog()

    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        status1.Text = "Atenção, a primeira linha do seu arquivo deve conter as colunas! (separadas por VIRGULA) ou Selecione um filtro"
        Open1.Title = "Selecione um arquivo (txt)"
        Open1.InitialDirectory = Application.StartupPath & "\"
        Open1.FileName = ("*.txt")
        Open1.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Open1.Title = "Selecione um arquivo access (mdb)"
        Open1.InitialDirectory = Application.StartupPath & "\"
        Open1.FileName = ("*.mdb")
        Open1.ShowDialog()
    End Sub

    ''' <summary>
    ''' With CheckBox18 checked, the scheduler gets criadata.exe with an /alj/alj/criadatacubo path.
    ''' That path is built from TextBox7, the date in TextBox11 and form1.caminhocubo\TextBox7.
    ''' Otherwise it gets quavinocubo.exe with the same
    ''' cliente/&lt;projeto&gt;/criacubo:tabpage&lt;n&gt;/&lt;vgauge&gt; argument used for schtasks.
    ''' </summary>
    Private Sub SimpleButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton8.Click
        Dim parametros As String = ""

        Dim datai As String = TextBox11.Text


        Dim forms_scheduler = New form_scheduler
        If CheckBox18.Checked Then
            parametros = "/alj/alj/criadatacubo/" & TextBox7.Text & "/" & TextBox7.Text & "/" & Trim(datai) & "/" & form1.caminhocubo & "\" & TextBox7.Text & "\//sim"
            forms_scheduler.programa.Text = "criadata.exe"
        Else
            parametros = "cliente/" + Trim(projeto) + "/criacubo:" & Trim("tabpage" & form1.TabControl1.SelectedTabPageIndex + 1) + "/" + Trim(vgauge)
            forms_scheduler.programa.Text = "quavinocubo.exe"
        End If
        forms_scheduler.parametros.Text = parametros
        forms_scheduler.ShowDialog()

    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
