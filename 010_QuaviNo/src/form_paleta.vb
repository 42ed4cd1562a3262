''' <summary>
''' Manages named color palettes kept in the general INI file and links one palette to a key built
''' from Label3's text. The "paletas" section holds a comma-separated list of palette names, and
''' each palette has its own section whose "paleta" key holds comma-separated colors, with any comma
''' inside a color stored as a semicolon. Loading fills the combo box with the names, and choosing a
''' name loads its colors into the list box. Saving writes the colors and then rewrites the name
''' list from the combo box items, so the two stay in step. The link is stored under section projeto
''' in the file at form1.fvpath.
''' </summary>
Public Class form_paleta
    Public spathg As String = pastaprojeto + "\configs\config_geral.ini"
    Public paletas As String
    Public vpaletas() As String

    Private Sub form_paleta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Paletas de Cores"

        paletas = INIRead(spathg, "paletas", "paleta", "", False, False)
        ComboBox1.Items.Clear()

        ' Blank entries are skipped below, so an empty or missing key leaves the combo box empty
        ' instead of adding one empty name.
        vpaletas = Split(paletas, ",")

        For i = 0 To vpaletas.Length - 1
            If Trim(vpaletas(i)) <> "" Then
                ComboBox1.Items.Add(Trim(vpaletas(i)))
            End If
        Next i

        ' Button1's caption records whether a link exists, and Button1_Click reads that caption to
        ' decide what to do.
        Dim paleta_dash As String = INIRead(form1.fvpath, projeto, Label3.Text + "_paleta", "", False, False)
        If Trim(paleta_dash) <> "" Then
            Label5.Text = "Associado a paleta: " + paleta_dash
            Button1.Text = "Desassociar"
        Else
            Button1.Text = "Associar"
        End If
    End Sub

    Private Sub NovaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovaToolStripMenuItem.Click
        Dim vpaleta As String = InputBox("Nome da paleta: ")
        If Trim(vpaleta) = "" Then
            Exit Sub
        End If

        For i = 0 To ComboBox1.Items.Count - 1
            If ComboBox1.Items(i) = vpaleta Then
                MsgBox("Nome já existe!")
                Exit Sub
            End If
        Next
        ' The name is added untrimmed, exactly as typed, and exists only in the combo box until
        ' Salvar writes its section and the name list.
        ComboBox1.Items.Add(vpaleta)
        ComboBox1.Text = vpaleta
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim dados_r As String = INIRead(spathg, ComboBox1.Text, "paleta", "", False, False)
        Dim vpaleta() As String = Split(dados_r, ",")
        ListBox1.Items.Clear()
        For i = 0 To vpaleta.Length - 1
            If Trim(vpaleta(i)) <> "" Then
                ' Semicolons go back to commas, so a stored "a;b" is shown as "a,b", undoing the
                ' swap made when saving.
                ListBox1.Items.Add(Replace(Trim(vpaleta(i)), ";", ","))
            End If
        Next
    End Sub

    Private Sub NovaCorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovaCorToolStripMenuItem.Click
        Dim dialog As New ColorDialog()
        If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' ToHtml gives a known color's name, such as "Red", or "#RRGGBB" otherwise.
            ListBox1.Items.Add(ColorTranslator.ToHtml(dialog.Color))
        End If
    End Sub

    Private Sub ExcluirCorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirCorToolStripMenuItem.Click
        If ListBox1.SelectedIndex >= 0 Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        End If
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        If MsgBox("Deseja excluir a paleta: " + ComboBox1.Text + " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The palette's key is removed first, and salva_paletas then rewrites the name list
            ' without the removed item.
            INIDelete(spathg, ComboBox1.Text, "paleta")
            If ComboBox1.SelectedIndex >= 0 Then
                ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
            End If
            salva_paletas()
            MsgBox("Paleta excluída!")
        End If
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim valor As String = ""
        For i = 0 To ListBox1.Items.Count - 1
            ' A comma is added only once valor already holds text, so three colors give "x,y,z"
            ' with no leading separator.
            If Trim(valor) <> "" Then
                valor += ","
            End If
            valor += Replace(ListBox1.Items(i).ToString, ",", ";")
        Next
        ' The palette is saved under whatever name is in the combo box's text, and that name is
        ' then added to the list if it is new.
        INIWrite(spathg, ComboBox1.Text, "paleta", valor, False)
        If Trim(ComboBox1.Text) <> "" AndAlso Not ComboBox1.Items.Contains(ComboBox1.Text) Then
            ComboBox1.Items.Add(ComboBox1.Text)
        End If
        salva_paletas()
        MsgBox("Salvo com sucesso!")
    End Sub

    ''' <summary>
    ''' Rebuilds the whole name list from the combo box items in their current order and overwrites
    ''' the stored list.
    ''' </summary>
    Sub salva_paletas()
        Dim vpaleta As String = ""
        For i = 0 To ComboBox1.Items.Count - 1
            If Trim(vpaleta) <> "" Then
                vpaleta += ","
            End If
            vpaleta &= ComboBox1.Items(i)
        Next
        INIWrite(spathg, "paletas", "paleta", vpaleta, False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Button1.Text = "Desassociar" Then
            INIDelete(form1.fvpath, projeto, Label3.Text + "_paleta")
            Label5.Text = ""
            Button1.Text = "Associar"
            MsgBox("Desassociado com sucesso!")
        Else
            ' Stores the combo box's current text as the palette name.
            INIWrite(form1.fvpath, projeto, Label3.Text + "_paleta", ComboBox1.Text, False)
            Label5.Text = "Associado a paleta: " + ComboBox1.Text
            Button1.Text = "Desassociar"
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' Hiding keeps this form instance and its fields, so the next Show reuses them.
        Me.Hide()
    End Sub
End Class
