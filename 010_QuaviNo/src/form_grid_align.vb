''' <summary>
''' Edits text alignment settings for a grid, kept in an INI file at vpath under the section named
''' by Label1's text: one general value under key gridalign, and one value per field under
''' gridalign_ plus the field name chosen in ComboBox3. Values are stored as short codes (D, E, C,
''' TD, TE, BD, BE), shown as Portuguese labels on read and rebuilt from the combo's selected index
''' on save; an empty code means the default.
''' </summary>
Public Class form_grid_align

    Public tipo As String = ""
    Private Sub form_align_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Alinhamento Grid"
        Me.Icon = form1.Icon

        ' A missing key yields "Padrão", which matches no code test below and so stays as the
        ' text; a key saved as the default holds an empty string, which the Trim check also turns
        ' into "Padrão".
        Dim vl As String = INI.INIRead(vpath, Label1.Text, "gridalign", "Padrão", False, False)
        Me.ComboBox1.Text = vl
        If vl = "D" Then Me.ComboBox1.Text = "à Direita"
        If vl = "E" Then Me.ComboBox1.Text = "à Esquerda"
        If vl = "C" Then Me.ComboBox1.Text = "Centralizado"
        If vl = "TD" Then Me.ComboBox1.Text = "Topo à Direita"
        If vl = "TE" Then Me.ComboBox1.Text = "Topo à Esquerda"
        If vl = "BD" Then Me.ComboBox1.Text = "Abaixo à Direita"
        If vl = "BE" Then Me.ComboBox1.Text = "Abaixo à Esquerda"
        If Trim(vl) = "" Then Me.ComboBox1.Text = "Padrão"

    End Sub

    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' No default is passed here, so a field with no stored key falls into Case Else and shows
        ' "Padrão".
        Dim wl As String = INI.INIRead(vpath, Label1.Text, "gridalign_" & ComboBox3.Text)
        Select Case wl
            Case "D"
                ComboBox2.Text = "à Direita"
            Case "E"
                ComboBox2.Text = "à Esquerda"
            Case "C"
                ComboBox2.Text = "Centralizado"
            Case "TD"
                ComboBox2.Text = "Topo à Direita"
            Case "TE"
                ComboBox2.Text = "Topo à Esquerda"
            Case "BD"
                ComboBox2.Text = "Abaixo à Direita"
            Case "BE"
                ComboBox2.Text = "Abaixo à Esquerda"
            Case Else
                ComboBox2.Text = "Padrão"
        End Select
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        'salvanto o geral
        Dim ws As String = ""
        ' Index 0 and no selection (-1) leave ws empty, storing the default; this relies on the
        ' items being ordered as default, then D, E, C, TD, TE, BD, BE.
        If ComboBox1.SelectedIndex = 1 Then ws = "D"
        If ComboBox1.SelectedIndex = 2 Then ws = "E"
        If ComboBox1.SelectedIndex = 3 Then ws = "C"
        If ComboBox1.SelectedIndex = 4 Then ws = "TD"
        If ComboBox1.SelectedIndex = 5 Then ws = "TE"
        If ComboBox1.SelectedIndex = 6 Then ws = "BD"
        If ComboBox1.SelectedIndex = 7 Then ws = "BE"
        INI.INIWrite(vpath, Label1.Text, "gridalign", UCase(ws), False)

        ' The per-field key is written only when both an alignment and a field are chosen;
        ' otherwise only the general value changes.
        If (ComboBox2.SelectedIndex >= 0) And (ComboBox3.SelectedIndex >= 0) Then
            'salvando o campo selecionado
            ws = ""
            If ComboBox2.SelectedIndex = 1 Then ws = "D"
            If ComboBox2.SelectedIndex = 2 Then ws = "E"
            If ComboBox2.SelectedIndex = 3 Then ws = "C"
            If ComboBox2.SelectedIndex = 4 Then ws = "TD"
            If ComboBox2.SelectedIndex = 5 Then ws = "TE"
            If ComboBox2.SelectedIndex = 6 Then ws = "BD"
            If ComboBox2.SelectedIndex = 7 Then ws = "BE"
            INI.INIWrite(vpath, Label1.Text, "gridalign_" & ComboBox3.Text, UCase(ws), False)
        End If

        MsgBox("Alinhamento salvo com sucesso. Pressione F5 para atualizar a tela!")

        Me.Close()
    End Sub
End Class
