' Builds a project picker from config_*.ini files in the project folder's Configs directory and,
' on confirmation, starts quavino.exe for the chosen project and closes nform. Two list boxes are
' filled in step: the first shows captions, the second holds file-derived names at matching
' indexes.
Imports System.IO
Public Class form_seletor

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub SelecionarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarToolStripMenuItem.Click

        If ListBoxcontrol1.SelectedItem <> "" Then

            If MessageBox.Show(Form.ActiveForm, "Deseja fechar e abrir o projeto: " & ListBoxcontrol1.SelectedItem & "?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                Dim myProcess As New Process

                myProcess.StartInfo.WorkingDirectory = pastaprojeto
                ' The argument uses the hidden name at the same index as the chosen caption.
                myProcess.StartInfo.Arguments = "desenv/" & ListBoxcontrol2.Items(ListBoxcontrol1.SelectedIndex)
                myProcess.StartInfo.FileName = "quavino.exe"

                myProcess.Start()

                nform.Close()

            End If

        End If

    End Sub

    Private Sub form_seletor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Selecione o projeto para abrir"
        Me.Icon = nform.Icon

        Dim auxpath2 As String

        auxpath2 = pastaprojeto & "\Configs"

        For Each File As String In My.Computer.FileSystem.GetFiles(auxpath2, FileIO.SearchOption.SearchTopLevelOnly, "config_*.ini")

            Dim info As FileInfo
            Dim posicao As Integer
            Dim nome_proj As String
            Dim nome_real As String

            info = New FileInfo(File)

            posicao = InStr(LCase(info.Name), "config_")

            ' Example: "config_vendas.ini" gives position 1, so Mid from 8 yields "vendas.ini",
            ' leaving "vendas".
            nome_proj = Replace(Mid(info.Name, posicao + 7), ".ini", "", 1, -1, CompareMethod.Binary)

            If Trim(nome_proj) <> "" Then
                ' The section read is named after that derived name; entries with a blank caption
                ' are skipped in both lists.
                nome_real = INI.INIRead(info.FullName, nome_proj, "caption", "", False, False)

                If Trim(nome_real) <> "" Then
                    ListBoxcontrol1.Items.Add(nome_real)
                    ListBoxcontrol2.Items.Add(nome_proj)
                End If

            End If

        Next

    End Sub
End Class
