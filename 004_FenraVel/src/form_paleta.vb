''' <summary>
''' Edits named colour palettes kept in a general INI file, and links one palette to the entry named
''' by Label3 in the project INI file. On load, ComboBox1 is filled from a comma-separated list of
''' names under section "paletas". Picking a name loads that palette's colours into ListBox1.
''' Colours are stored comma-separated, with any comma inside a colour changed to a semicolon, and
''' changed back on reading. Saving or deleting a palette rewrites its own section and then the name
''' list through salva_paletas, so the two stay in step.
''' </summary>
Public Class form_paleta
    ''' <summary>
    ''' The path is built when the form object is created, so pastaprojeto must already be set by
    ''' then.
    ''' </summary>
    Public spathg As String = pastaprojeto & "\configs\config_geral.ini"
    Public paletas As String
    Public vpaletas() As String
    Private Sub form_paleta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = nform.Icon
        Me.Text = "Paletas de Cores"
        ' With no stored list, Split yields a single empty element, which the trim check below
        ' skips, leaving the combo empty.
        paletas = INIRead(spathg, "paletas", "paleta", "", False, False)
        ComboBox1.Items.Clear()
        vpaletas = Split(paletas, ",")
        For n As Integer = 0 To vpaletas.Length - 1
            If Trim(vpaletas(n)) <> "" Then
                ComboBox1.Items.Add(Trim(vpaletas(n)))
            End If
        Next
        ' The association key is Label3's text plus "_paleta", in the section named by projeto, so
        ' Label3 must be filled before the form loads.
        Dim assoc_paleta As String = INIRead(nform.fvpath, projeto, Label3.Text & "_paleta", "", False, False)
        If Trim(assoc_paleta) <> "" Then
            Label5.Text = "Associado a paleta: " & assoc_paleta
            Button1.Text = "Desassociar"
        Else
            Button1.Text = "Associar"
        End If
    End Sub

    Private Sub NovaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovaToolStripMenuItem.Click
        Dim nova_paleta As String = InputBox("Nome da paleta: ")
        If Trim(nova_paleta) = "" Then
            Exit Sub
        End If
        For n As Integer = 0 To ComboBox1.Items.Count - 1
            If (ComboBox1.Items(n) = nova_paleta) Then
                MsgBox("Nome já existe!")
                Exit Sub
            End If
        Next
        ' The new name exists only in the combo until Salvar writes its section and the name list.
        ComboBox1.Items.Add(nova_paleta)
        ComboBox1.Text = nova_paleta
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim cores() As String
        ' The section is named after the palette. For example, a stored value "a;b,#FF0000" gives
        ' the entries "a,b" and "#FF0000".
        cores = Split(INIRead(spathg, ComboBox1.Text, "paleta", "", False, False), ",")
        ListBox1.Items.Clear()
        For n As Integer = 0 To cores.Length - 1
            If (Trim(cores(n)) <> "") Then
                ListBox1.Items.Add((Replace(Trim(cores(n)), ";", ",")))
            End If
        Next
    End Sub

    Private Sub NovaCorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovaCorToolStripMenuItem.Click
        Dim dlgcolor As New ColorDialog
        If dlgcolor.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The colour is only added to the list in memory; nothing is written until Salvar.
            ListBox1.Items.Add(System.Drawing.ColorTranslator.ToHtml(dlgcolor.Color))
        End If
    End Sub

    Private Sub ExcluirCorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirCorToolStripMenuItem.Click
        If (ListBox1.SelectedIndex >= 0) Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        End If
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        If (MsgBox("Deseja excluir a paleta: " & ComboBox1.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
            ' The key is deleted while ComboBox1.Text still holds the name. salva_paletas then
            ' writes the list without it.
            INIDelete(spathg, ComboBox1.Text, "paleta")
            If (ComboBox1.SelectedIndex >= 0) Then
                ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
            End If
            salva_paletas()
            MsgBox("Paleta excluída!")
        End If
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim valor_paleta As String = ""
        For n As Integer = 0 To ListBox1.Items.Count - 1
            ' A separator is added only once something has been collected. For example, "#FF0000"
            ' and "#00FF00" give "#FF0000,#00FF00".
            If Trim(valor_paleta) <> "" Then
                valor_paleta += ","
            End If
            valor_paleta += Replace(ListBox1.Items(n).ToString(), ",", ";")
        Next
        INIWrite(spathg, ComboBox1.Text, "paleta", valor_paleta, False)
        ' This catches a name typed straight into the combo, so the saved name list includes it.
        If Trim(ComboBox1.Text) <> "" AndAlso Not ComboBox1.Items.Contains(ComboBox1.Text) Then
            ComboBox1.Items.Add(ComboBox1.Text)
        End If
        salva_paletas()
        MsgBox("Salvo com sucesso!")
    End Sub

    Public Sub salva_paletas()
        Dim valor_paletas As String = ""
        For n As Integer = 0 To ComboBox1.Items.Count - 1
            If Trim(valor_paletas) <> "" Then
                valor_paletas += ","
            End If
            valor_paletas &= ComboBox1.Items(n)
        Next
        ' This is the same section and key that the Load handler reads.
        INIWrite(spathg, "paletas", "paleta", valor_paletas, False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If (Button1.Text = "Desassociar") Then
            INIDelete(nform.fvpath, projeto, Label3.Text & "_paleta")
            MsgBox("Desassociado com sucesso!")
            Label5.Text = ""
            Button1.Text = "Associar"
        Else
            INIWrite(nform.fvpath, projeto, Label3.Text & "_paleta", ComboBox1.Text, False)
            Label5.Text = "Associado a paleta: " & ComboBox1.Text
            Button1.Text = "Desassociar"
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' Hide keeps the instance alive, so Load does not run again when the form is shown again,
        ' and its lists keep their contents.
        Me.Hide()
    End Sub
End Class
