''' <summary>
''' Lists the modules of the project's panels (panel0 to panel200 of configs\&lt;projeto&gt;_config.ini)
''' with their titles.
''' </summary>
Public Class Form2_modulos

    Private Sub Form2_modulos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Form1.Icon
        Dim config As String = Form1.pastaprojeto & "\configs\" & projeto & "_config.ini"
        ListBox1.Items.Clear()
        For i As Integer = 0 To 200
            Dim modulo As String = INI.INIRead(config, "panel" & Trim(i), "modulo", "")
            If Trim(modulo) <> "" Then
                ListBox1.Items.Add(modulo & " - " & INI.INIRead(config, "panel" & Trim(i), "titulo", ""))
            End If
        Next
    End Sub

End Class
