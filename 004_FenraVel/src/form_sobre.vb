' Shows an about window with a project logo picked from INI settings, the user name, the project
' caption and a version built from a file date. In "desenv" mode, clicking the picture lets the
' user choose a new image. That image is copied into the project's images folder and stored under
' the key logo2, which Load checks before logo1.
Imports System.IO
Public Class form_sobre
    Private Sub form_sobre_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = iconn
        Me.FormBorderStyle = FormBorderStyle.None
        Try
            ' logo2 is the same key that PictureBox1_Click writes, so an image chosen there is
            ' tried before logo1.
            Dim logo2 As String = INI.INIRead(sPath, projeto, "logo2", "", False, False)
            Dim pasta As String = "images\"
            Dim imagem_padrao As String = INI.INIRead(Application.StartupPath + "\configs\config1.ini", "Section", "imagem_padrao", "", False, False)
            If False And Trim(imagem_padrao) <> "" And File.Exists(pastaprojeto + "\" + pasta + imagem_padrao) Then
                PictureBox1.Load(pastaprojeto + "\" + pasta + imagem_padrao)
            ElseIf File.Exists(pastaprojeto + "\" + pasta + logo2) Then
                PictureBox1.Load(pastaprojeto + "\" + pasta + logo2)
            Else
                Dim logo As Object = INI.INIRead(sPath, projeto, "logo1", "", False, False)
                ' If logo1 is not in pastaprojeto\images, the folder prefix returned by
                ' nform.move_images is used instead. The file name is appended straight after
                ' pasta, so that prefix must end with a backslash.
                If Not File.Exists(pastaprojeto + "\images\" & logo) Then
                    pasta = nform.move_images(logo)
                End If
                If File.Exists(pastaprojeto + "\" + pasta & logo) Then
                    PictureBox1.Load(pastaprojeto + "\" + pasta & logo)
                ElseIf File.Exists(pastaprojeto + "\" + projeto + "\logotipo_icone.png") Then
                    PictureBox1.Load(pastaprojeto + "\" + projeto + "\logotipo_icone.png")
                Else
                    If Not File.Exists(pastaprojeto + "\images\logotipo_icone.png") Then pasta = nform.move_images("logotipo_icone.png")
                    If File.Exists(pastaprojeto + "\" + pasta + "logotipo_icone.png") Then PictureBox1.Load(pastaprojeto + "\" + pasta + "logotipo_icone.png")
                End If
            End If
        Catch ex As Exception
            ' A failure here is only reported, and the rest of Load still fills in the user,
            ' project and version.
            MsgBox("Erro ao carregar logotipo: " + ex.Message)
        End Try
        usuario.Text = "Usuário: " + GlobalVariables.LoginName
        If Me.Controls.Count > 0 Then
            lprojeto.Text = "Projeto: " + INI.INIRead(sPath, projeto, "caption", "", False, False) + " (" + projeto + ")"
            ' The short date string is turned back into a Date by an implicit conversion under the
            ' current culture, which drops the time of day.
            Dim adata As Date = My.Computer.FileSystem.GetFileInfo(pastaprojeto & "\" & fenravel).LastWriteTime.ToShortDateString
            ' The version comes from the date of the file named by fenravel, for example 7 March
            ' 2024 gives "24.3.7", with no zero padding.
            versao.Text = acha_idioma("Versão", Nothing, 0) + " " + Mid(adata.Year, 3, 2) + "." + adata.Month.ToString + "." + adata.Day.ToString
        Else
            lprojeto.Text = ""
            versao.Text = ""
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If modo = "desenv" Then
            Try
                ' The pattern is set as the initial file name, not as a Filter.
                Open1.FileName = "*.bmp; *.jpg; *.png"
                If Open1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    Dim nomearq As String = Open1.SafeFileName
                    If File.Exists(pastaprojeto + "\images\" + Open1.SafeFileName) Then
                        ' Names are split at the first dot, so an existing "logo.png" gives
                        ' "logo_1.png" and "a.b.png" gives "a_1.b.png". Only one suffix is tried,
                        ' and an existing "_1" file is overwritten because Copy is called with
                        ' overwrite set to True.
                        Dim pontopos As Integer = InStr(Open1.SafeFileName, ".")
                        If pontopos > 0 Then
                            nomearq = Mid(Open1.SafeFileName, 1, pontopos - 1) + "_1." + Mid(Open1.SafeFileName, pontopos + 1)
                        End If
                    End If
                    ' If the copy fails, the error goes to the outer handler, so logo2 is left
                    ' unchanged.
                    Directory.CreateDirectory(pastaprojeto + "\images")
                    File.Copy(Open1.FileName, pastaprojeto + "\images\" + nomearq, True)
                    PictureBox1.Load(pastaprojeto + "\images\" + nomearq)
                    ' The name is written to Configs\config_<projeto>.ini in the section named by
                    ' projeto.
                    INI.INIWrite(pastaprojeto + "\Configs\config_" + projeto + ".ini", projeto, "logo2", nomearq, False)
                End If
            Catch ex As Exception
                MessageBox.Show(Form.ActiveForm, ex.Message)
            End Try
        End If

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub
End Class
