' Form code for a project's tab pages: it applies the query box's font and colors from an INI
' file, moves a tab page to a new position, attaches an image and picks a back color. A move
' starts in Button5_Click, which checks the target, takes a backup and calls mover. mover parks
' the chosen tab's folders and config keys under an "_old" suffix, shifts each tab in between by
' one slot through amove, then gives the parked tab the target number and fixes references in the
' other tabs' files. Every path is built from pastaprojeto and projeto, and the program is
' relaunched afterwards.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Filtering.Templates

Partial Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    Sub qfonte()
        ' The font is applied only when one is parsed; an empty or unreadable setting keeps the
        ' current font.
        Dim p As Font = form1.FontFromString(INI.INIRead(sPath, projeto, "query_fonte", ""))
        If p IsNot Nothing Then
            textbox11.Font = p
        End If


        Dim cor = INI.INIRead(sPath, projeto, "query_fonte_fundo", "")
        If cor <> "" Then
            Try
                ' The stored string is converted to an Integer ARGB value; a value that won't
                ' convert throws and is ignored, so the old color stays.
                textbox11.BackColor = Color.FromArgb(cor)
            Catch ex As Exception

            End Try

        End If

        cor = INI.INIRead(sPath, projeto, "query_fonte_letras", "")
        If cor <> "" Then
            Try
                textbox11.ForeColor = Color.FromArgb(cor)
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Mid from position 9 skips the 8 characters of a name such as "Tabpages4", leaving just
        ' the number "4".
        Dim destino As String = Mid(textbox1.Text, 9)

        If IsNumeric(destino) Then

            If Val(Mid(ComboBox1.Text, 9)) = Val(destino) Then
                MsgBox("Você não pode mover para a mesma aba!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' Only an existing Tabpage folder counts as a valid target, so a number past the last
            ' tab is refused.
            If Not Directory.Exists(pastaprojeto & "\" & projeto & "\ini\Tabpage" & Val(destino)) Then
                MsgBox("A aba de destino não existe!", MsgBoxStyle.Critical)
                Exit Sub
            End If


            'movendo para frente, proxima tabpage...
            ' primeiramente, renomearei as pastas da atual (para nao confundir) na solução fisico.
            'depois das pastas, renomearei o tabpage nos arquivos .ini (arquivo principal e tabpage.ini)

            'depois, adicionarei a tabpage especifica na lista de tabpages, que está na posição do que quero trocar <------


            If (MsgBox("Atenção, você moverá a tabpage: " & TextBox2.Text & " para a posição " & textbox1.Text & ", confirma? (um backup será realizado e após o procedimento, o projeto será reaberto!)", MsgBoxStyle.YesNo)) = MsgBoxResult.Yes Then
                form1.backup(1)
                ' After the move the running program is restarted with the same command-line
                ' arguments so the project loads in its new layout.
                mover(destino)

                Dim proc As New Process
                proc.StartInfo.WorkingDirectory = pastaprojeto
                proc.StartInfo.Arguments = Command()
                proc.StartInfo.FileName = "quavino.exe"
                proc.Start()
                form1.Close()
            End If
        End If
    End Sub
    Sub mover(ByVal dest As String)
        ' Removing "s" turns a combo entry like "Tabpages3" into the folder name "Tabpage3".
        Dim antigo As String = pastaprojeto & "\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "")
        Dim antigo_old As String = pastaprojeto & "\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "") & "_old"

        Dim antigo_cenario As String = pastaprojeto & "\cenarios\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "")
        Dim antigo_cenario_old As String = pastaprojeto & "\cenarios\" & projeto & "\ini\" & ComboBox1.Text.Replace("s", "") & "_old"

        ' Directory.Move fails if the target exists, so "_old" folders left over from an earlier
        ' run are deleted first.
        If Directory.Exists(antigo_old) = True Then
            Directory.Delete(antigo_old, True)
        End If

        If Directory.Exists(antigo_cenario_old) = True Then
            Directory.Delete(antigo_cenario_old, True)
        End If

        ' The source folder is parked under "_old" so its slot is free for the neighbour that
        ' shifts into it.
        Directory.Move(antigo, antigo_old)
        If Directory.Exists(antigo_cenario) = True Then
            Directory.Move(antigo_cenario, antigo_cenario_old)
        End If


        ' Despite its name, this is the tab's current number, taken from the combo text;
        ' destinoint is where it goes.
        Dim destino As Integer = Mid(ComboBox1.Text, 9)
        Dim destinoint As Integer = Val(dest)

        'primeiramente, alterarei o config e o tabpage (arquivo principal de cada uma delas)
        Try
            Dim config = pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(config) Then
                Dim linhas = File.ReadAllLines(config, System.Text.Encoding.Default)
                For i = 0 To linhas.Length - 1
                    ' The "_" and "=" endings limit the match to keys of this tab, so "tabpages3"
                    ' does not catch "tabpages31". Both casings are replaced because Replace is
                    ' case-sensitive by default.
                    If InStr(LCase(linhas(i)), "tabpages" & Trim(destino) & "_") > 0 Or InStr(LCase(linhas(i)), "tabpages" & Trim(destino) & "=") > 0 Then
                        linhas(i) = Replace(linhas(i), "Tabpages" & Trim(destino), "Tabpages" & Trim(destino) & "_old")
                        linhas(i) = Replace(linhas(i), "tabpages" & Trim(destino), "tabpages" & Trim(destino) & "_old")
                    End If
                Next
                File.WriteAllLines(config, linhas, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            MsgBox("Erro ao alterar config: " & ex.Message)
        End Try


        'agora irei "empurrar" as tabpages para a posição correta:
        If destinoint < destino Then
            'foi para cima:
            For i = destino - 1 To destinoint Step -1
                amove(i, i + 1)
            Next
        Else
            'foi para baixo
            For i = destino + 1 To destinoint
                amove(i, i - 1)
            Next
        End If

        'agora sim, o ajuste no config:
        Try
            ' This second pass runs only after the shifts, so the parked "_old" keys can't be
            ' caught by amove and renumbered twice.
            Dim config = pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(config) Then
                Dim linhas = File.ReadAllLines(config, System.Text.Encoding.Default)
                For i = 0 To linhas.Length - 1
                    If InStr(LCase(linhas(i)), "tabpages" & Trim(destino) & "_old") > 0 Then
                        linhas(i) = Replace(linhas(i), "Tabpages" & Trim(destino) & "_old", "Tabpages" & Trim(destinoint))
                        linhas(i) = Replace(linhas(i), "tabpages" & Trim(destino) & "_old", "tabpages" & Trim(destinoint))
                    End If
                Next
                File.WriteAllLines(config, linhas, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
            MsgBox("Erro ao alterar tabpages: " & ex.Message)
        End Try

        Dim novo As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(dest)
        Dim novo_cenario As String = pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(dest)

        ' By now the target slot has been vacated by the shifts, so the parked folder can take the
        ' target number.
        Directory.Move(antigo_old, novo)

        Try
            ' A missing scenario copy makes this move throw, and that error is ignored, like the
            ' optional scenario folder earlier.
            Directory.Move(antigo_cenario_old, novo_cenario)
        Catch ex As Exception

        End Try

        'agora irei todos os arquivozinhos:
        Dim numtabpages = INI.INIRead(sPath, projeto, "tabpages")
        ' References to the moved tab inside the other tabs' files are renumbered. Errors for one
        ' tab, such as a missing folder, are shown and the rest still run.
        Dim falhou As Boolean = False
        ' The "tabpages" count is read as a string and converted to Integer for the loop bounds.
        For i As Integer = 1 To numtabpages
            Try
                ' The moved tab's own folder is skipped; only the other tabs' files are scanned.
                If i <> destinoint Then
                    Dim Dir As New DirectoryInfo(pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(i))
                    Dim Arquivos = (From f In Dir.EnumerateFiles("*.*") Select f)
                    For Each d As FileInfo In Arquivos
                        Dim linhas = File.ReadAllLines(d.FullName, System.Text.Encoding.Default)
                        Dim alterado = False
                        For x = 0 To linhas.Length - 1
                            If InStr(LCase(linhas(x)), "tabpages" & Trim(destino) & "_") > 0 Or InStr(LCase(linhas(x)), "tabpages" & Trim(destino) & "=") > 0 Then

                                ' The case-insensitive pattern keeps the original "tabpages"
                                ' casing through ${1}. The lookahead needs "_" or "=" after the
                                ' number, so "tabpages3_x" becomes "tabpages2_x" when moving 3 to
                                ' 2, but "tabpages31" is left alone.
                                linhas(x) = System.Text.RegularExpressions.Regex.Replace(linhas(x), "(?i)(tabpages)" & Trim(destino) & "(?=[_=])", "${1}" & Trim(destinoint))
                                alterado = True
                            End If
                        Next

                        ' Files are rewritten only when a line changed, so untouched files keep
                        ' their timestamps.
                        If alterado = True Then
                            File.WriteAllLines(d.FullName, linhas, System.Text.Encoding.Default)
                        End If
                    Next
                End If

            Catch ex As Exception
                falhou = True
                MsgBox("Erro ao alterar referências da Tabpage" & Trim(i) & ": " & ex.Message)
            End Try
        Next
        ' The success message appears only if no tab failed; either way the caller then restarts
        ' the program.
        If Not falhou Then MsgBox("Procedimento concluído com sucesso, o projeto será reaberto", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Renumbers one tab from slot g to slot gh. The caller must make sure the gh folder does not
    ''' exist, or Directory.Move throws and aborts the rest of the move.
    ''' </summary>
    Sub amove(ByVal g As Integer, ByVal gh As Integer)
        Dim antigo As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(g)
        Dim novo As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(gh)
        Directory.Move(antigo, novo)

        Try
            Dim antigo_cenario As String = pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(g)
            Dim novo_cenario As String = pastaprojeto & "\cenarios\" & projeto & "\ini\Tabpage" & Trim(gh)
            ' A tab may have no scenario folder, so this failure is ignored.
            Directory.Move(antigo_cenario, novo_cenario)
        Catch ex As Exception

        End Try

        Try
            Dim novoperfeito As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(gh) & "\layout.ini"
            If File.Exists(novoperfeito) Then
                Dim linhas = File.ReadAllLines(novoperfeito, System.Text.Encoding.Default)
                For i = 0 To linhas.Length - 1
                    ' References inside the moved layout.ini are renamed from the old number to
                    ' the new one, in both casings.
                    If InStr(LCase(linhas(i)), "tabpage" & Trim(g)) > 0 Then
                        linhas(i) = Replace(linhas(i), "Tabpage" & Trim(g), "Tabpage" & Trim(gh))
                        linhas(i) = Replace(linhas(i), "tabpage" & Trim(g), "tabpage" & Trim(gh))
                    End If
                Next
                File.WriteAllLines(novoperfeito, linhas, System.Text.Encoding.Default)
            End If
        Catch ex As Exception

        End Try

        Try
            Dim config As String = pastaprojeto & "\Configs\Config_" & projeto & ".ini"
            If File.Exists(config) Then
                Dim linhas = File.ReadAllLines(config, System.Text.Encoding.Default)
                For i = 0 To linhas.Length - 1
                    ' Lines holding "_old" are skipped so the parked tab's keys keep their number
                    ' until mover's second pass.
                    If InStr(LCase(linhas(i)), "tabpages" & Trim(g) & "_") > 0 And InStr(LCase(linhas(i)), "_old") = 0 Then
                        linhas(i) = Replace(linhas(i), "Tabpages" & Trim(g) & "_", "Tabpages" & Trim(gh) & "_")
                        linhas(i) = Replace(linhas(i), "tabpages" & Trim(g) & "_", "tabpages" & Trim(gh) & "_")
                    End If
                    If InStr(LCase(linhas(i)), "tabpages" & Trim(g) & "=") > 0 And InStr(LCase(linhas(i)), "_old") = 0 Then
                        linhas(i) = Replace(linhas(i), "Tabpages" & Trim(g) & "=", "Tabpages" & Trim(gh) & "=")
                        linhas(i) = Replace(linhas(i), "tabpages" & Trim(g) & "=", "tabpages" & Trim(gh) & "=")
                    End If
                Next
                File.WriteAllLines(config, linhas, System.Text.Encoding.Default)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' Setting FileName to the pattern list makes the dialog open with those extensions
            ' typed into its name box.
            Open1.FileName = "*.bmp; *.jpg; *.png; *.ico"
            If Open1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Label12.Text = Open1.SafeFileName
            ' The image is copied into the project's TXTs folder only when no file with that name
            ' is already there, so an existing file is never overwritten.
            If Trim(Label12.Text) <> "" And File.Exists(Open1.FileName) = True And File.Exists(pastaprojeto & "\TXTs\" & projeto & "\" & Label12.Text) = False Then
                Try

                    File.Copy(Open1.FileName, pastaprojeto & "\TXTs\" & projeto & "\" & Label12.Text, True)

                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(Windows.Forms.Form.ActiveForm, "Nao foi possivel copiar a imagem, copie manualmente para a pasta raiz do projeto: " & ex.Message)
                End Try
            End If

            ' The preview loads from the original path, so it shows even when the copy was skipped
            ' or failed.
            PictureBox1.Load(Open1.FileName)
            PictureBox1.Visible = True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(Windows.Forms.Form.ActiveForm, ex.Message)
        End Try

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Clearing the label removes the image name, and the preview is emptied along with it.
        Label12.Text = ""
        PictureBox1.Image = Nothing
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            ' The dialog opens on the button's current color. If reading it throws, the color is
            ' taken by name from the config's "_ababackcolor" key for the selected tab.
            ColorDialog1.Color = Button4.BackColor
        Catch ex As Exception
            ColorDialog1.Color = Color.FromName(INI.INIRead(pconfig(), projeto, Trim(ComboBox1.Text) & "_ababackcolor", ""))
        End Try


        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' The chosen color is kept only on the button here; canceling leaves it unchanged.
            Button4.BackColor = ColorDialog1.Color
        End If

    End Sub


End Class
