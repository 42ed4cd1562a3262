' Lets the user set up a map object, stored as section "map_1", for the selected dashboard tab. On
' load, the form fills its fields from the project config and the tab's layout.ini. It then lists
' data sources in ComboBox18 through carrega, and carregac lists the chosen source's columns in
' ListBox1. Buttons 1 to 3 copy a column name into the address, text or image field. Save writes
' everything back, and the two colour pickers keep their custom palette in vpath.
Imports System.IO
Public Class form_map

    Private Sub form_map_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = nform.Icon
        ' The layout file is chosen per tab by the 1-based tab number: with tab index 0 selected
        ' this is pastaprojeto\pasta\ini\Tabpage1\layout.ini. Save builds the same path, so load
        ' and save hit the same file.
        Dim arquivo = pastaprojeto & "\" & pasta & "\ini\Tabpage" & nform.TabControl1.SelectedTabPageIndex + 1 & "\layout.ini"
        TextBox1.Text = INI.INIRead(pconfig(), projeto, "key")
        TextBox3.Text = INI.INIRead(pconfig(), projeto, "key_azure")
        ' Must run before ComboBox18.Text is assigned, because carrega clears the combo's items.
        carrega()
        ComboBox18.Text = INI.INIRead(arquivo, "map_1", "datasource")
        endereco_mapa.Text = INI.INIRead(arquivo, "map_1", "endereco_mapa")
        imagem_mapa.Text = INI.INIRead(arquivo, "map_1", "imagem_mapa")
        texto_mapa.Text = INI.INIRead(arquivo, "map_1", "texto_mapa")
        ' When the key is missing, the field falls back to "0.7".
        TextBox2.Text = INI.INIRead(arquivo, "map_1", "transparencia_mapa", "0.7", False, False)
        Label7.Text = INI.INIRead(arquivo, "map_1", "forecolor_mapa")
        Label8.Text = INI.INIRead(arquivo, "map_1", "backcolor_mapa")
        ' A stored colour is read first as hex with "#" prepended, for example "FF0000" becomes
        ' "#FF0000". If that throws, it is read as a colour name. If both fail, the error is
        ' swallowed and the button keeps its designer colour.
        If Trim(Label7.Text) <> "" Then
            Try
                Button5.ForeColor = System.Drawing.ColorTranslator.FromHtml("#" + Label7.Text)
            Catch ex As Exception
                Try
                    Button5.ForeColor = System.Drawing.Color.FromName(Label7.Text)
                Catch ex1 As Exception

                End Try
            End Try
        End If
        If Trim(Label8.Text) <> "" Then
            Try
                Button6.BackColor = System.Drawing.ColorTranslator.FromHtml("#" + Label8.Text)
            Catch ex As Exception
                Try
                    Button6.BackColor = System.Drawing.Color.FromName(Label8.Text)
                Catch ex1 As Exception

                End Try
            End Try
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        ' Passes the chosen source name into the modal dialog. After it closes, both the source
        ' list and the column list are rebuilt from the current files.
        form_dashb.textbox1.Text = ComboBox18.Text
        form_dashb.ShowDialog()
        carrega()
        carregac()
    End Sub

    ''' <summary>
    ''' Rebuilds ComboBox18 from the lines of sPath. Each line containing "nomedatasource"
    ''' contributes the trimmed text after its first "=", so "nomedatasource = Vendas" adds
    ''' "Vendas". A matching line with no "=" adds nothing.
    ''' </summary>
    Public Sub carrega()
        ComboBox18.Items.Clear()
        Dim linhas() As String
        linhas = File.ReadAllLines(sPath, System.Text.ASCIIEncoding.Default)

        For i As Integer = 0 To UBound(linhas)
            Dim linha As String
            linha = linhas(i)
            If InStr(linha, "nome_stringODBC") > 0 Then
                Dim tempi As String = ""
                Dim posi As Integer = 0
                ' Walks upward from the line above toward line index 1 to find the nearest line
                ' containing "]". Mid then takes the text between the first character and that
                ' bracket.
                For ii As Integer = i - 1 To 1 Step -1
                    posi = InStr(linhas(ii), "]")
                    If posi > 0 Then
                        tempi = linhas(ii)
                        Exit For
                    End If
                Next
                If posi > 0 Then
                    Dim Secchave As String = Trim(acha_idioma(Trim(Mid(tempi, 2, posi - 2)), Nothing, 0))
                End If
            End If
            If InStr(linha, "nomedatasource") > 0 Then
                Dim posi As Integer = InStr(linha, "=")
                If posi >= 1 Then
                    Dim nome As String = Trim(Mid(linha, posi + 1))
                    ComboBox18.Items.Add(nome)
                End If
            End If
        Next
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' Only numeric text is range-checked. The accepted range is greater than 0 up to 1, so 0.7
        ' and 1 pass while 0 or 1.5 stop the save before anything is written.
        If IsNumeric(TextBox2.Text) = True Then
            If Val(TextBox2.Text) <= 0 Or Val(TextBox2.Text) > 1 Then
                MsgBox("Digite uma transparência válida, entre 0.1 e 1")
                Exit Sub
            End If
        End If
        ' The API keys go to the project config under the project section, not to the tab's layout
        ' file.
        INI.INIWrite(pconfig(), projeto, "key", TextBox1.Text, False)
        INI.INIWrite(pconfig(), projeto, "key_azure", TextBox3.Text, False)
        Dim arquivo = pastaprojeto & "\" & pasta & "\ini\Tabpage" & nform.TabControl1.SelectedTabPageIndex + 1 & "\layout.ini"
        INI.INIWrite(arquivo, "map_1", "datasource", ComboBox18.Text, False)
        INI.INIWrite(arquivo, "map_1", "endereco_mapa", endereco_mapa.Text, False)
        INI.INIWrite(arquivo, "map_1", "imagem_mapa", imagem_mapa.Text, False)
        INI.INIWrite(arquivo, "map_1", "texto_mapa", texto_mapa.Text, False)
        INI.INIWrite(arquivo, "map_1", "transparencia_mapa", TextBox2.Text, False)
        INI.INIWrite(arquivo, "map_1", "forecolor_mapa", Label7.Text, False)
        INI.INIWrite(arquivo, "map_1", "backcolor_mapa", Label8.Text, False)
        MsgBox("Mapa Salvo.")
    End Sub

    Private Sub HyperlinkLabelControl1_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl1.Click
        Dim proc As New Process
        proc.StartInfo.FileName = "https://msdn.microsoft.com/en-us/library/ff428642.aspx"
        proc.Start()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A selection is required; with nothing selected, the target field is left unchanged.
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
    ''' Fills ListBox1 with the column names of the table that nform.le_datasource returns for the
    ''' current combo text. If no table comes back, the list is simply left empty.
    ''' </summary>
    Public Sub carregac()
        ListBox1.Items.Clear()
        Dim myTable As DataTable = nform.le_datasource(ComboBox18.Text, Nothing, "", "")
        If myTable IsNot Nothing Then
            For i As Integer = 0 To myTable.Columns.Count - 1
                ListBox1.Items.Add(myTable.Columns(i).ColumnName)
            Next
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        carregac()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim ColorDialog1 As New ColorDialog
        ' The dialog's starting colour is read from vpath, not from the tab layout file that load
        ' and save use.
        Dim cor_r As String = Trim(INI.INIRead(vpath, "map_1", "forecolor_mapa", "", False, False))
        monta_custom("button5", "map_1", ColorDialog1)
        If cor_r <> "" Then
            Try
                ColorDialog1.Color = System.Drawing.ColorTranslator.FromHtml("#" + cor_r)
            Catch ex As Exception
                Try
                    ColorDialog1.Color = System.Drawing.Color.FromName(cor_r)
                Catch ex1 As Exception

                End Try
            End Try
        End If
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            ' Color.Name is what gets saved. On load it is parsed as hex first and as a colour
            ' name second.
            Label7.Text = ColorDialog1.Color.Name
            Button5.ForeColor = ColorDialog1.Color
            ' The custom palette is written back only when the user confirms with OK.
            salva_custom("button5", "map_1", ColorDialog1)
        End If
    End Sub
    ''' <summary>
    ''' Loads custom slots 0 to 15 from keys custom_0 to custom_15 in section comp of vpath. A
    ''' missing key gets the default "16777215".
    ''' </summary>
    Sub monta_custom(ByVal nome As String, ByVal comp As String, ByVal colordialog1 As System.Windows.Forms.ColorDialog)
        Dim cc(16) As Integer
        For i As Integer = 0 To 15
            cc(i) = INI.INIRead(vpath, comp, "custom_" & Trim(i), "16777215", False, False)
        Next
        colordialog1.CustomColors = cc
    End Sub
    Sub salva_custom(ByVal nome As String, ByVal comp As String, ByVal colordialog1 As System.Windows.Forms.ColorDialog)
        ' Writes each custom-colour slot back under the same custom_N keys that monta_custom
        ' reads, so the palette persists between dialogs.
        Dim cc() As Integer = colordialog1.CustomColors.Clone
        For i As Integer = 0 To colordialog1.CustomColors.Length - 1
            INI.INIWrite(vpath, comp, "custom_" & Trim(i), Trim(cc(i)), False)
        Next
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim ColorDialog1 As New ColorDialog
        ' Mirrors Button5_Click but for the background colour. It reads backcolor_mapa from vpath
        ' and updates Label8 and Button6.
        Dim cor_r As String = Trim(INI.INIRead(vpath, "map_1", "backcolor_mapa", "", False, False))
        monta_custom("button6", "map_1", ColorDialog1)
        If cor_r <> "" Then
            Try
                ColorDialog1.Color = System.Drawing.ColorTranslator.FromHtml("#" + cor_r)
            Catch ex As Exception
                Try
                    ColorDialog1.Color = System.Drawing.Color.FromName(cor_r)
                Catch ex1 As Exception

                End Try
            End Try
        End If
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Label8.Text = ColorDialog1.Color.Name
            Button6.BackColor = ColorDialog1.Color
            salva_custom("button6", "map_1", ColorDialog1)
        End If
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        If MessageBox.Show(Form.ActiveForm, acha_idioma("Confirma exclusão do objeto: map_1", Nothing, 0), projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Sets the shared vgauge to "map_1" before the whole section is removed from
            ' vpathf(0).
            vgauge = "map_1"
            INI.INIDeleteSec(vpathf(0), vgauge)
            MessageBox.Show(Form.ActiveForm, acha_idioma("Objeto excluido!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
