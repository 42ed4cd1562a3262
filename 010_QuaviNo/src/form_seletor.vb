''' <summary>
''' Lists projects found as config_*.ini files under the Configs folder and relaunches the program
''' on the one chosen. Load fills two list boxes in step, with captions for display in
''' ListBoxcontrol1 and project names in ListBoxcontrol2, so one index addresses both. Selecting
''' starts quavino.exe with the matching name and ends the current process.
''' </summary>
Public Class form_seletor
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SelecionarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarToolStripMenuItem.Click

        If ListBoxcontrol1.SelectedItem <> "" Then
            If MessageBox.Show(Form.ActiveForm, "Deseja fechar e abrir o projeto: " & ListBoxcontrol1.SelectedItem & "?", projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim myProcess = New Process
                myProcess.StartInfo.WorkingDirectory = pastaprojeto
                ' The shown caption's index picks the project name from the parallel list,
                ' prefixed with desenv/.
                myProcess.StartInfo.Arguments = "desenv/" & ListBoxcontrol2.Items(ListBoxcontrol1.SelectedIndex)
                myProcess.StartInfo.FileName = "quavino.exe"
                myProcess.Start()
                form1.Close()
                ' Mono ignores Close on a form this modal dialog disables: end, as Salvar e reiniciar does.
                End
            End If
        End If

    End Sub

    Private Sub form_seletor_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim filesStr As ObjectModel.ReadOnlyCollection(Of String)
        Dim pathA As String

        Me.Text = "Selecione o projeto para abrir"
        Me.Icon = form1.Icon

        pathA = pastaprojeto & "\Configs"

        ' Subfolders are searched too, so configs nested below Configs are listed.
        filesStr = My.Computer.FileSystem.GetFiles(pathA, FileIO.SearchOption.SearchAllSubDirectories, "config_*.ini")

        For Each fileName As String In filesStr
            Dim fi As New IO.FileInfo(fileName)

            Dim vpos As Integer = InStr(LCase(fi.Name), "config_")
            ' For config_vendas.ini, vpos is 1, and Mid from position 8 gives vendas.ini, then
            ' vendas.
            Dim projetox As String = Replace(Mid(fi.Name, vpos + 7), ".ini", "")

            If Trim(projetox) <> "" Then
                Dim caption = INI.INIRead(fi.FullName, projetox, "caption", "", False, False)

                ' Files with no caption in their own section are skipped, and both lists grow
                ' together so their indices match.
                If Trim(caption) <> "" Then
                    ListBoxcontrol1.Items.Add(caption)
                    ListBoxcontrol2.Items.Add(projetox)
                End If

            End If

        Next

    End Sub
End Class
