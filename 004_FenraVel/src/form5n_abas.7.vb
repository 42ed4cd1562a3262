' Renames a numbered tab page's folders and rewrites references to its number in the page layout
' and project config files, and also handles the form's image and color buttons. amove moves the
' main ini folder first, then optionally the cenarios copy, then edits the text files inside the
' already-moved folder. The button handlers pick a preview image, clear it, or pick a background
' color kept on the button.
Imports System.IO
Imports System.Text.Encoding
Imports DevExpress.XtraEditors

Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The first move is outside any Try, so a missing source folder or an existing target throws
    ''' to the caller before any file is edited.
    ''' </summary>
    Public Sub amove(ByVal g As Integer, ByVal gh As Integer)

        Dim pasta As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(g)
        Dim novapasta As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(gh)
        Directory.Move(pasta, novapasta)

        ' The cenarios copy may not exist; any failure here is ignored silently.
        Try
            Dim pasta2 As String = pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(g)
            Dim novapasta2 As String = pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(gh)
            Directory.Move(pasta2, novapasta2)
        Catch ex As Exception
        End Try


        Try
            ' Reads layout.ini from the new folder, since the move has already happened. Matching
            ' is case-insensitive, but only the exact casings "Tabpage" and "tabpage" are
            ' replaced. For g=3 and gh=5, "Tabpage3" becomes "Tabpage5".
            Dim arquivol As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(gh) & "\layout.ini"
            If IO.File.Exists(arquivol) Then
                Dim strArraymenu1() As String
                ' [Default] is Encoding.Default, and the same encoding is used for the write so
                ' the bytes round-trip.
                strArraymenu1 = File.ReadAllLines(arquivol, [Default])
                For i = 0 To strArraymenu1.Length - 1
                    If InStr(LCase(strArraymenu1(i)), "tabpage" & Trim(g)) > 0 Then
                        strArraymenu1(i) = Replace(strArraymenu1(i), "Tabpage" & Trim(g), "Tabpage" & Trim(gh))
                        strArraymenu1(i) = Replace(strArraymenu1(i), "tabpage" & Trim(g), "tabpage" & Trim(gh))
                    End If
                Next
                File.WriteAllLines(arquivol, strArraymenu1, [Default])
            End If
        Catch ex As Exception
            MessageBox.Show(System.Windows.Forms.Form.ActiveForm, ex.Message)
        End Try

        Try
            Dim arquivol As String = pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If IO.File.Exists(arquivol) Then
                Dim strArraymenu1() As String
                strArraymenu1 = File.ReadAllLines(arquivol, [Default])
                For i = 0 To strArraymenu1.Length - 1
                    ' Only keys followed by "_" or "=" are renamed, and lines containing "_old"
                    ' are skipped. For g=2 and gh=4, "Tabpages2_cor=x" becomes "Tabpages4_cor=x",
                    ' while "Tabpages2_old_cor" is left alone.
                    If InStr(LCase(strArraymenu1(i)), "tabpages" & Trim(g) & "_") > 0 And InStr(LCase(strArraymenu1(i)), "_old") = 0 Then
                        strArraymenu1(i) = Replace(strArraymenu1(i), "Tabpages" & Trim(g) & "_", "Tabpages" & Trim(gh) & "_")
                        strArraymenu1(i) = Replace(strArraymenu1(i), "tabpages" & Trim(g) & "_", "tabpages" & Trim(gh) & "_")
                    End If
                    If InStr(LCase(strArraymenu1(i)), "tabpages" & Trim(g) & "=") > 0 And InStr(LCase(strArraymenu1(i)), "_old") = 0 Then
                        strArraymenu1(i) = Replace(strArraymenu1(i), "Tabpages" & Trim(g) & "=", "Tabpages" & Trim(gh) & "=")
                        strArraymenu1(i) = Replace(strArraymenu1(i), "tabpages" & Trim(g) & "=", "tabpages" & Trim(gh) & "=")
                    End If
                Next
                File.WriteAllLines(arquivol, strArraymenu1, [Default])
            End If
        Catch ex As Exception
            MessageBox.Show(System.Windows.Forms.Form.ActiveForm, ex.Message)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' The pattern is set as the file name, not the filter, so it appears in the dialog's
            ' name box.
            Open1.FileName = "*.bmp; *.jpg; *.png; *.ico"

            If Open1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            Label12.Text = Open1.SafeFileName
            ' Copies the image into the project's TXTs folder only when no file of that name is
            ' there yet, so an existing file is never overwritten.
            If Trim(Label12.Text) <> "" And File.Exists(Open1.FileName) And Not File.Exists(pastaprojeto & "\TXTs\" & projeto & "\" & Label12.Text) Then
                Try
                    File.Copy(Open1.FileName, pastaprojeto & "\TXTs\" & projeto & "\" & Label12.Text, True)
                Catch ex As Exception
                    MessageBox.Show(System.Windows.Forms.Form.ActiveForm, "Nao foi possivel copiar a imagem, copie manualmente para a pasta raiz do projeto: " & ex.Message)
                End Try
            End If
            ' The preview loads from the picked path whether or not the copy succeeded.
            PictureBox1.Load(Open1.FileName)
            PictureBox1.Visible = True
        Catch ex As Exception
            MessageBox.Show(System.Windows.Forms.Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Label12.Text = ""
        PictureBox1.Image = Nothing
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            ' Seeds the dialog with the button's current color. If that fails, it falls back to
            ' the saved "<ComboBox1 text>_ababackcolor" entry, parsed as a color name.
            ColorDialog1.Color = Button4.BackColor
        Catch ex As Exception
            ColorDialog1.Color = System.Drawing.Color.FromName(INI.INIRead(pconfig(), projeto, Trim(ComboBox1.Text) & "_ababackcolor", "", False, False))
        End Try
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The color is only stored on the button; nothing is written to the config here.
            Button4.BackColor = ColorDialog1.Color

        End If
    End Sub
End Class
