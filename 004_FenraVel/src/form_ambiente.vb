' Edits environment settings kept in INI files under pastaprojeto: a caption and DevExpress skin
' in menuBI_config.ini, and a default image and icon in config1.ini. Loading registers the extra
' skin sets, fills the skin list and previews the saved pictures. The button handlers copy a
' chosen file into an images folder, store only its bare file name and preview it. The save menu
' item writes the caption and skin back.
Imports DevExpress.Skins
Imports DevExpress.UserSkins

Public Class form_ambiente

    Private Sub form_ambiente_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "Configurações de ambiente"
        Me.Icon = admin.Icon

        ComboBox10.Items.Clear()
        ' The blank first entry lets the skin stay unset, and saving skips the write while it is
        ' selected.
        ComboBox10.Items.Add("")
        DevExpress.Skins.SkinManager.Default.RegisterAssembly(GetType(DevExpress.UserSkins.OfficeSkins).Assembly)
        DevExpress.UserSkins.BonusSkins.Register()
        Dim arquivo As String = pastaprojeto + "\configs\menuBI_config.ini"

        ' The caption is keyed under the section named by projeto, while the skin uses the fixed
        ' MenuBI section.
        TextBox4.Text = INIRead(arquivo, projeto, "caption")
        For Each skin As SkinContainer In DevExpress.Skins.SkinManager.Default.Skins
            ComboBox10.Items.Add(skin.SkinName)
        Next

        ComboBox10.Text = INIRead(arquivo, "MenuBI", "skin", "", False, False)

        Dim conf As String = pastaprojeto + "\configs\config1.ini"
        Dim imagem As String = INIRead(conf, "Section", "imagem_padrao", "logonovo.bmp", False, False)
        ' The image resolves under Application.StartupPath and the icon under pastaprojeto,
        ' matching where the two buttons copy them; a missing file leaves the picture box
        ' unchanged.
        If IO.File.Exists(Application.StartupPath + "\images\" + imagem) Then
            PictureBox2.Load(Application.StartupPath + "\images\" + imagem)
        End If
        imagem = INIRead(conf, "Section", "icone_padrao", "", False, False)
        If IO.File.Exists(pastaprojeto + "\images\" + imagem) Then
            PictureBox4.Load(pastaprojeto + "\images\" + imagem)
        End If
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Try
            Open1.FileName = "*.ico"
            If Open1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ' Icon throws for a file that is not a valid icon. The outer Catch reports it before
            ' any entry is written.
            Dim ic As Icon = New Icon(Open1.FileName)
            ' Only the bare file name is recorded, so the icon reloads next time only if the copy
            ' below succeeded, and that copy's errors are silently ignored.
            INIWrite(pastaprojeto + "\configs\config1.ini", "Section", "icone_padrao", Open1.SafeFileName, False)
            Try
                IO.File.Copy(Open1.FileName, pastaprojeto + "\images\" + Open1.SafeFileName, True)
            Catch ex As Exception

            End Try

            PictureBox4.Load(Open1.FileName)

            ' The same Icon instance is assigned to the main form, its tray icon, this form and
            ' admin.
            form1.Icon = ic
            form1.NotifyIcon1.Icon = ic
            Me.Icon = ic
            admin.Icon = ic
            MsgBox("O ícone será alterado ao fechar esta janela!")

        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

        Open1.FileName = "*.*"
        If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' Overwrite is enabled, so choosing a file with the same name replaces the earlier
                ' copy.
                IO.File.Copy(Open1.FileName, Application.StartupPath + "\images\" + Open1.SafeFileName, True)
                PictureBox2.Load(Open1.FileName)

                INIWrite(pastaprojeto + "\configs\config1.ini", "Section", "imagem_padrao", Open1.SafeFileName, False)
                MsgBox("Imagem padrão associada!")
            Catch ex As Exception
                MsgBox("Erro ao copiar imagem: " & ex.Message)
            End Try
        End If
    End Sub


    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
        ' Clearing the key turns the load path into the images folder itself, which File.Exists
        ' rejects, so no picture is loaded.
        INIWrite(pastaprojeto + "\configs\config1.ini", "Section", "imagem_padrao", "", False)
        MsgBox("Imagem excluída!")
    End Sub

    Private Sub SairToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim arquivo As String = pastaprojeto + "\configs\menuBI_config.ini"

        INIWrite(arquivo, projeto, "caption", TextBox4.Text, False)
        ' An empty choice keeps the stored skin instead of erasing it.
        If ComboBox10.Text <> "" Then
            INIWrite(arquivo, "MenuBI", "skin", ComboBox10.Text, False)
        End If

        MsgBox("Salvo com sucesso!")
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'remover
        INIWrite(pastaprojeto + "\configs\config1.ini", "Section", "imagem_padrao", "", False)
        MsgBox("Imagem removida com sucesso!")
    End Sub
End Class
