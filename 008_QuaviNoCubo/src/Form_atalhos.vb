''' <summary>
''' Shortcuts shown to a developer after the start (Form1_shown, modo desenv): the menu commands of
''' form1 that have shortcut keys. "Não mostrar novamente" writes "&lt;login&gt;_atalhos = False" in
''' the project config, which Form1_shown checks before opening this dialog.
''' </summary>
Public Class Form_atalhos
    Private Sub Form_atalhos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        ListBox1.Items.Clear()
        For Each item As ToolStripItem In form1.MenuStrip1.Items
            lista(item)
        Next
    End Sub

    Private Sub lista(item As ToolStripItem)
        Dim menu = TryCast(item, ToolStripMenuItem)
        If menu Is Nothing Then Exit Sub
        If menu.ShortcutKeys <> Keys.None Then
            ListBox1.Items.Add(New KeysConverter().ConvertToString(menu.ShortcutKeys) & vbTab & Replace(menu.Text, "&", ""))
        End If
        For Each filho As ToolStripItem In menu.DropDownItems
            lista(filho)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If CheckBox1.Checked Then
            INIWrite(spath, projeto, GlobalVariables.LoginName + "_atalhos", "False")
        End If
        Close()
    End Sub
End Class
