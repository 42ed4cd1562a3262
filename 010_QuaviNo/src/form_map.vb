' Edits the settings of one map object, kept in section "map_1" of the layout.ini that belongs to
' the selected tab of form1, plus a key stored under the project's own section. On load it reads
' those values into the controls, fills the data source list from the file at sPath and applies
' the stored colors to two buttons. Picking a data source lists its column names, and three
' buttons copy the chosen column into the address, text or image field. Saving checks the
' transparency and then writes every value back under the same keys that load reads.
Option Explicit On

Imports DevExpress.XtraCharts
Public Class form_map

    Private Sub form_map_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Dim conteudo As String
        ' The tab index is zero-based, so the first tab (index 0) maps to
        ' "...\ini\Tabpage1\layout.ini". Save builds the same path, which keeps load and save on
        ' one file.
        conteudo = pastaprojeto & "\" & pasta & "\ini\Tabpage" & form1.TabControl1.SelectedTabPageIndex + 1 & "\layout.ini"


        TextBox1.Text = INIRead(conteudo, projeto, "key")
        ' carrega clears the combo's items, so it runs before the stored data source name is put
        ' into ComboBox18.
        carrega()
        ComboBox18.Text = INIRead(conteudo, "map_1", "datasource")
        endereco_mapa.Text = INIRead(conteudo, "map_1", "endereco_mapa")
        imagem_mapa.Text = INIRead(conteudo, "map_1", "imagem_mapa")
        texto_mapa.Text = INIRead(conteudo, "map_1", "texto_mapa")

        ' 0.7 is passed as the fallback when no transparency has been stored.
        TextBox2.Text = INIRead(conteudo, "map_1", "transparencia_mapa", "0.7", False, False)
        Label7.Text = INIRead(conteudo, "map_1", "forecolor_mapa")
        Label8.Text = INIRead(conteudo, "map_1", "backcolor_mapa")

        ' A color may be stored as hex digits without "#" or as a color name, because it comes
        ' from Color.Name. Hex is tried first and the name second. If both fail, the button keeps
        ' its current color.
        If Trim(Label7.Text) <> "" Then
            Try
                Button5.ForeColor = ColorTranslator.FromHtml("#" & Label7.Text)
            Catch ex As Exception
                Try
                    Button5.ForeColor = Color.FromName(Label7.Text)
                Catch exi As Exception
                End Try
            End Try
        End If
        If Trim(Label8.Text) <> "" Then
            Try
                Button6.BackColor = ColorTranslator.FromHtml("#" & Label8.Text)
            Catch ex As Exception
                Try
                    Button6.BackColor = Color.FromName(Label8.Text)
                Catch exi As Exception
                End Try
            End Try
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the dashboard dialog with the current data source. It then reloads both the data
    ''' source list and the column list, so they match the file as it stands after the dialog
    ''' closes.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        form_dashb.textbox1.Text = ComboBox18.Text
        form_dashb.ShowDialog()
        carrega()
        carregac()
    End Sub
    Public Sub carrega()

        ComboBox18.Items.Clear()

        'apanha conexoes de dados disponiveis
        Dim itens2() As String
        ' Every line of the file at sPath is scanned. Each line containing "nomedatasource" adds
        ' one entry to the combo.
        itens2 = System.IO.File.ReadAllLines(sPath, System.Text.Encoding.Default)
        Dim i As Integer
        For i = 0 To UBound(itens2)
            Dim strTempText As String
            strTempText = itens2(i)
            If InStr(strTempText, "nome_stringODBC") > 0 Then
                Dim variavel As String = ""
                Dim posicao1 As Integer = 0
                ' For an ODBC name line, this walks upward to the nearest earlier line containing
                ' "]" and takes the text between its first character and that bracket as the
                ' section name.
                For a = i - 1 To 1 Step -1
                    posicao1 = InStr(itens2(a), "]")
                    If posicao1 > 0 Then
                        variavel = itens2(a)
                        Exit For
                    End If
                Next
                If posicao1 > 0 Then
                    Dim variavel2 As String
                    variavel2 = Trim(Mid(variavel, 2, posicao1 - 2))
                    If Trim(acha_idioma(variavel2, Nothing, 0)) <> "Conexão do Projeto" Then
                    End If
                End If
            End If
            If InStr(strTempText, "nomedatasource") > 0 Then
                Dim posicaoigual As Integer
                posicaoigual = InStr(strTempText, "=")
                If posicaoigual >= 1 Then
                    Dim vari1 As String
                    ' Takes the trimmed text after the first "=". For example, "nomedatasource =
                    ' Vendas" adds "Vendas".
                    vari1 = Trim(Mid(strTempText, posicaoigual + 1))

                    ComboBox18.Items.Add(vari1)


                End If
            End If
        Next i
    End Sub
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click

        ' The 0 to 1 range is checked only when the text is numeric. For example, 0 is rejected
        ' and 1 is accepted. Non-numeric text skips the check and is saved unchanged.
        If IsNumeric(TextBox2.Text) = True Then
            If Val(TextBox2.Text) <= 0 Or Val(TextBox2.Text) > 1 Then
                MsgBox("Digite uma transparência válida, entre 0.1 e 1")
                Exit Sub
            End If
        End If
        Dim conteudo As String
        conteudo = pastaprojeto & "\" & pasta & "\ini\Tabpage" & form1.TabControl1.SelectedTabPageIndex + 1 & "\layout.ini"


        INIWrite(conteudo, projeto, "key", TextBox1.Text, False)
        INIWrite(conteudo, "map_1", "datasource", ComboBox18.Text, False)
        INIWrite(conteudo, "map_1", "endereco_mapa", endereco_mapa.Text, False)
        INIWrite(conteudo, "map_1", "imagem_mapa", imagem_mapa.Text, False)
        INIWrite(conteudo, "map_1", "texto_mapa", texto_mapa.Text, False)
        INIWrite(conteudo, "map_1", "transparencia_mapa", TextBox2.Text, False)
        INIWrite(conteudo, "map_1", "forecolor_mapa", Label7.Text, False)
        INIWrite(conteudo, "map_1", "backcolor_mapa", Label8.Text, False)

        MsgBox("Mapa Salvo.")

    End Sub

    Private Sub HyperlinkLabelControl1_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl1.Click
        Dim hyperlink As New System.Diagnostics.Process
        hyperlink.StartInfo.FileName = "https://msdn.microsoft.com/en-us/library/ff428642.aspx"
        hyperlink.Start()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The three buttons work alike: each copies the selected column name into its own field,
        ' and with no selection nothing changes.
        If ListBox1.SelectedIndex >= 0 Then
            endereco_mapa.Text = ListBox1.SelectedItem
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex >= 0 Then
            texto_mapa.Text = ListBox1.SelectedItem
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If ListBox1.SelectedIndex >= 0 Then
            imagem_mapa.Text = ListBox1.SelectedItem
        End If
    End Sub


    Private Sub ComboBox18_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox18.SelectedIndexChanged
        carregac()
    End Sub
    ''' <summary>
    ''' Rebuilds ListBox1 from the column names of the table that form1.le_datasource returns for
    ''' the chosen data source. When the result is Nothing, the list stays empty.
    ''' </summary>
    Public Sub carregac()
        ListBox1.Items.Clear()
        Dim myTable As DataTable
        myTable = form1.le_datasource(ComboBox18.Text, Nothing, "", "")
        If myTable IsNot Nothing Then
            Dim i As Integer
            For i = 0 To myTable.Columns.Count - 1
                ListBox1.Items.Add(myTable.Columns(i).ColumnName)
            Next i
        End If


    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        carregac()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim MyDialog As New ColorDialog

        Dim corpers As String

        ' The starting color is read from vpath, not from the layout path used by load and save. A
        ' color picked but not yet saved is therefore not the one shown here.
        corpers = Trim(INIRead(vpath, "map_1", "forecolor_mapa", "", False, False))
        ' The custom palette is loaded before the dialog opens, so both color buttons show the
        ' same saved palette.
        monta_custom("button5", "map_1", MyDialog)
        If corpers <> "" Then
            Try
                MyDialog.Color = ColorTranslator.FromHtml("#" & corpers)


            Catch ex As Exception
                Try
                    MyDialog.Color = Color.FromName(corpers)
                Catch ee As Exception
                End Try
            End Try
        End If


        If MyDialog.ShowDialog = DialogResult.OK Then
            ' Only the label and the button change here. The chosen color reaches layout.ini when
            ' Salvar writes Label7.
            Label7.Text = MyDialog.Color.Name
            Button5.ForeColor = MyDialog.Color

            ' The palette is saved only when the user confirms with OK, so a cancelled dialog
            ' leaves the stored custom colors unchanged.
            salva_custom("button5", "map_1", MyDialog)
        End If
    End Sub

    Sub monta_custom(ByVal nome As String, ByVal comp As String, ByVal colordialog1 As ColorDialog)
        'monta custom colors


        Dim customcolors(16) As Integer

        For i = 0 To 15
            ' Reads keys custom_0 to custom_15 from section comp, using 16777215 for any missing
            ' key. Trim(i) turns the index into text, so the first key is "custom_0".
            customcolors(i) = INIRead(vpath, comp, "custom_" & Trim(i), "16777215", False, False)
        Next

        colordialog1.CustomColors = customcolors
    End Sub
    Sub salva_custom(ByVal nome As String, ByVal comp As String, ByVal colordialog1 As ColorDialog)

        ' Works on a copy of the dialog's palette. Each entry is written back under the key name
        ' that monta_custom reads, so a color added in one dialog appears in the next.
        Dim customcolors As Integer() = CType(colordialog1.CustomColors.Clone(), Integer())

        For i = 0 To colordialog1.CustomColors.Length - 1
            INIWrite(vpath, comp, "custom_" & Trim(i), Trim(customcolors(i)), False)
        Next
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim MyDialog As New ColorDialog
        Dim corpers As String

        ' Same flow as Button5, but for the background color. It reads backcolor_mapa and updates
        ' Label8 and Button6.
        corpers = Trim(INIRead(vpath, "map_1", "backcolor_mapa", "", False, False))
        monta_custom("button6", "map_1", MyDialog)
        If corpers <> "" Then
            Try
                MyDialog.Color = ColorTranslator.FromHtml("#" & corpers)


            Catch ex As Exception
                Try
                    MyDialog.Color = Color.FromName(corpers)
                Catch ee As Exception
                End Try
            End Try
        End If

        If MyDialog.ShowDialog = DialogResult.OK Then
            Label8.Text = MyDialog.Color.Name
            Button6.BackColor = MyDialog.Color
            salva_custom("button6", "map_1", MyDialog)
        End If
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click

        ' Once the user confirms, the whole "map_1" section is removed from the file given by
        ' vpathf(0), and vgauge is set to that section name.
        If MessageBox.Show(Form.ActiveForm, acha_idioma("Confirma exclusão do objeto: map_1", Nothing, 0), projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            vgauge = "map_1"
            Dim conteudo As String
            conteudo = vpathf(0)
            INIDeleteSec(conteudo, vgauge)
            MessageBox.Show(Form.ActiveForm, acha_idioma("Objeto excluido!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)


        End If

    End Sub
End Class
