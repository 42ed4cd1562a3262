' Copies selected projects into a folder the user picks: the project tree, its INI settings,
' logos, data source, text, scenario and batch folders, zipping the result in one mode.
' ExportarToolStripMenuItem_Click sets the shared fields pastaprojeto and spath before each call
' to backup. backup reads and rewrites the remembered destination in that INI file. It uses
' CopyDirectory for folder trees and extrai_path to flatten logo paths. Its integer n picks the
' mode: 10 publishes a fixed-name zip with progress, 5 also copies system-wide INI files, and
' values starting with 20 copy one tab page folder.
Imports System.IO
Imports Ionic.Zip

Public Class form_exportar
    ''' <summary>
    ''' Holds the selected project name when backup starts; backup then overwrites it with
    ''' Form1.pastaprojeto, so a caller must set it again before every call.
    ''' </summary>
    Private pastaprojeto As String = ""
    ''' <summary>
    ''' Per-project INI under .\Configs, relative to the working directory; backup reads the
    ''' pastabackup, logo1 and logo2 keys from it and writes pastabackup back.
    ''' </summary>
    Private spath As String = ""
    Private Sub form_exportar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Form1.Icon
        Me.Text = "Projetos para exportar"
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ExportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem.Click
        ' Each selected project is exported in turn with n = 10, which skips the Yes/No prompt but
        ' still opens one folder dialog per project.
        For i = 0 To ListBox1.SelectedItems.Count - 1
            pastaprojeto = ListBox1.SelectedItems.Item(i)
            spath = ".\Configs\config_" & pastaprojeto & ".ini"
            backup(10, "", False)
        Next
    End Sub

    ''' <summary>
    ''' Copies one project; n picks the mode, confirmado = "sim" answers the prompt in advance, and
    ''' aaba makes CopyDirectory skip tab page subfolders.
    ''' </summary>
    Sub backup(Optional n As Integer = 0, Optional confirmado As String = "", Optional aaba As Boolean = False)
        ' The name must be read before the next line replaces the field with the root project
        ' folder.
        Dim nome_projeto As String = Me.pastaprojeto
        pastaprojeto = Form1.pastaprojeto
        If modo = "desenv" Then
            Dim r As Integer = -1
            ' Only modes other than 1, 5 and 10 ask first, and only when confirmado is not "sim";
            ' r stays -1 otherwise.
            If Not n = 1 And Not n = 5 And Not n = 10 And Not confirmado = "sim" Then r = MessageBox.Show(ActiveForm, "Deseja fazer uma cópia/exportar seu projeto?", nome_projeto, MessageBoxButtons.YesNo)
            If confirmado = "sim" Then r = DialogResult.Yes
            If n = 10 Or n = 1 Or n = 5 Or r = DialogResult.Yes Then
                If n = 10 Then pbProgresso.Value = 0
                ' The last destination saved for this project becomes the dialog's starting
                ' folder.
                Dim caminho_salvar_copia As String = INIRead(spath, nome_projeto, "pastabackup", "")
                Dim FileDialog As New FolderBrowserDialog()
                FileDialog.Description = "Selecione um caminho para salvar sua cópia ou exportar:"
                FileDialog.SelectedPath = pastaprojeto & ".\temp"
                If Trim(caminho_salvar_copia) <> "" Then FileDialog.SelectedPath = caminho_salvar_copia
                Dim xpath As String = ""
                Dim rd As String = ""
                If FileDialog.ShowDialog() = DialogResult.OK Then
                    xpath = FileDialog.SelectedPath
                    ' Mode 5 leaves rd empty, so the config INI files below are read from the root
                    ' folder rather than its Configs subfolder.
                    If n <> 5 Then rd = "Configs\"
                End If

                ' Cancelling the dialog leaves xpath empty and the method ends without a message.
                If Trim(xpath) <> "" Then
                    INIWrite(spath, nome_projeto, "pastabackup", xpath, False)
                    ' The folder suffix is the current date and time as text in the current
                    ' culture, with slashes, colons and spaces turned into underscores so it is a
                    ' valid folder name.
                    Dim nome_pasta_data As String = Replace(Replace(Replace(Now(), "/", "_"), ":", "_"), " ", "_")
                    ' Mode 10 drops the suffix, so the work folder is "<name>_" and is later
                    ' renamed to "<name>".
                    If n = 10 Then nome_pasta_data = ""
                    ' An earlier "<name>" folder is removed because the Directory.Move further
                    ' down fails if its target exists.
                    If n = 10 Then If Directory.Exists(xpath & "\" & nome_projeto) Then Directory.Delete(xpath & "\" & nome_projeto, True)
                    Dim num_aba As String = ""
                    Dim completa_num_aba As String = ""
                    ' n is read as text: n = 203 gives "20" for the first two characters and "3"
                    ' after them, so num_aba becomes \ini\tabpage3 and only that subfolder is
                    ' copied.
                    If (Mid(n, 1, 2)) = 20 Then
                        num_aba = "\ini\tabpage" & Trim(Mid(n, 3))
                    End If
                    completa_num_aba = xpath & "\" & nome_projeto & "_"
                    ' On failure CopyDirectory has already shown the exception text; the else
                    ' branch then adds a generic error message.
                    If CopyDirectory(pastaprojeto & "\" & nome_projeto & num_aba, completa_num_aba & nome_pasta_data & "\" & nome_projeto & num_aba, , aaba) Then
                        Directory.CreateDirectory(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\configs")
                        Directory.CreateDirectory(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\images")
                        If n = 10 Then pbProgresso.Value = 5
                        'copia arquivos de configuração dos projeto e seus configs de ios
                        'config_projeto e configp_projeto
                        If File.Exists(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\" & nome_projeto & "\config_" & nome_projeto & ".ini") Then File.Delete(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\" & nome_projeto & "\config_" & nome_projeto & ".ini")
                        ' The project's config INI comes from the root folder (or its Configs
                        ' subfolder) and goes into configs, after any copy that came along inside
                        ' the project tree is deleted; reading and writing with Encoding.Default
                        ' keeps the system code page bytes.
                        If n = 10 Then
                            File.WriteAllText(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\configs\config_" & nome_projeto & ".ini", File.ReadAllText(pastaprojeto & "\" & rd & "config_" & nome_projeto & ".ini", System.Text.Encoding.Default), System.Text.Encoding.Default)
                        Else
                            File.WriteAllText(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\configs\config_" & nome_projeto & ".ini", File.ReadAllText(pastaprojeto & "\" & rd & "config_" & nome_projeto & ".ini", System.Text.Encoding.Default), System.Text.Encoding.Default)
                        End If

                        If File.Exists(pastaprojeto & "\" & rd & "configp_" & nome_projeto & ".ini") Then
                            FileCopy(pastaprojeto & "\" & rd & "configp_" & nome_projeto & ".ini", xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\configs\configp_" & nome_projeto & ".ini")
                        End If

                        If n = 10 Then pbProgresso.Value = 15
                        'copia arquivos de configurações dos sistema (inis de area,subarea,projetos,subprojetos,senhas de projetos,dados de ftp
                        If n = 5 Then
                            ' Mode 5 copies every config_, configp_, ftp_ and gadgets INI file
                            ' from the root folder directly into xpath, not into the suffixed
                            ' project folder.
                            Dim source As New DirectoryInfo(pastaprojeto)

                            Dim file_configini = From file In source.EnumerateFiles("config_*.ini")
                            For Each file As FileInfo In file_configini
                                FileSystem.FileCopy(file.FullName, xpath & "\" & file.Name)
                            Next

                            Dim file_configpini = From file In source.EnumerateFiles("configp_*.ini")
                            For Each file As FileInfo In file_configpini
                                FileSystem.FileCopy(file.FullName, xpath & "\" & file.Name)
                            Next

                            Dim file_ftpini = From file In source.EnumerateFiles("ftp_*.ini")
                            For Each file As FileInfo In file_ftpini
                                FileSystem.FileCopy(file.FullName, xpath & "\" & file.Name)
                            Next

                            Dim file_gadgetsini = From file In source.EnumerateFiles("*_gadgets.ini")
                            For Each file As FileInfo In file_gadgetsini
                                FileSystem.FileCopy(file.FullName, xpath & "\" & file.Name)
                            Next
                        End If

                        If n = 10 Then pbProgresso.Value = 20
                        'copia do powerpoint do projeto
                        If File.Exists(pastaprojeto & "\ppoint_" & nome_projeto & ".ini") Then
                            ' The copy gets an underscore before the extension, so ppoint_X.ini
                            ' arrives as ppoint_X_.ini.
                            FileCopy(pastaprojeto & "\ppoint_" & nome_projeto & ".ini", xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\ppoint_" & nome_projeto & "_.ini")
                        End If

                        If n = 10 Then pbProgresso.Value = 25
                        'copia a image logo2
                        Dim logo As String = INIRead(spath, nome_projeto, "logo2", "")
                        If n = 10 Then pbProgresso.Value = 30
                        ' Any failure while copying a logo is ignored, so the export goes on
                        ' without it.
                        Try
                            If File.Exists(pastaprojeto & "\images\" & logo) Then
                                ' extrai_path keeps only the file name, so a logo in a subfolder
                                ' of images lands directly in the copy's images folder.
                                FileCopy(pastaprojeto & "\images\" & logo, xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\images\" & extrai_path(logo))
                            End If
                        Catch ex As Exception

                        End Try

                        If n = 10 Then pbProgresso.Value = 35
                        'copia a image logo1
                        Dim logo1 = INIRead(spath, nome_projeto, "logo1", "")
                        If n = 10 Then pbProgresso.Value = 40
                        Try
                            If File.Exists(pastaprojeto & "\images\" & logo1) Then
                                FileCopy(pastaprojeto & "\images\" & logo1, xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\images\" & extrai_path(logo1))
                            End If
                        Catch ex As Exception

                        End Try
                        'copia dados de conexao do banco
                        If n = 10 Then pbProgresso.Value = 45
                        ' CopyDirectory failures here show a message but do not stop the remaining
                        ' steps.
                        If Directory.Exists(pastaprojeto & "\Datasources\" & nome_projeto) Then
                            CopyDirectory(pastaprojeto & "\Datasources\" & nome_projeto, xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\Datasources\" & nome_projeto)
                        End If
                        'copia pasta txts
                        If n = 10 Then pbProgresso.Value = 50
                        If Directory.Exists(pastaprojeto & "\TXTs\" & nome_projeto) Then
                            CopyDirectory(pastaprojeto & "\TXTs\" & nome_projeto, xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\TXTs\" & nome_projeto)
                        End If
                        'copia bat develop
                        If n = 10 Then pbProgresso.Value = 55
                        ' The Bats folder is created only when at least one batch file exists;
                        ' IO.File.Copy does not overwrite, so an existing target file raises an
                        ' exception.
                        If File.Exists(pastaprojeto & "\Bats\" & nome_projeto & "_Versao_Desenvolvimento.bat") Then
                            Directory.CreateDirectory(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\Bats")
                            IO.File.Copy(pastaprojeto & "\Bats\" & nome_projeto & "_Versao_Desenvolvimento.bat", xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\Bats\" & nome_projeto & "_Versao_desenvolvimento.bat")
                        End If
                        If n = 10 Then pbProgresso.Value = 60
                        If File.Exists(pastaprojeto & "\Bats\" & nome_projeto & "_Versao_Desenvolvimento_cubo.bat") Then
                            Directory.CreateDirectory(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\Bats")
                            IO.File.Copy(pastaprojeto & "\Bats\" & nome_projeto & "_Versao_Desenvolvimento_cubo.bat", xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\Bats\" & nome_projeto & "_Versao_desenvolvimento_cubo.bat")
                        End If
                        'copia bat cliente
                        If n = 10 Then pbProgresso.Value = 65
                        If File.Exists(pastaprojeto & "\Bats\" & nome_projeto & "_Versao_Cliente.bat") Then
                            Directory.CreateDirectory(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\Bats")
                            IO.File.Copy(pastaprojeto & "\Bats\" & nome_projeto & "_Versao_Cliente.bat", xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\Bats\" & nome_projeto & "_Versao_Cliente.bat")
                        End If
                        If n = 10 Then pbProgresso.Value = 70
                        If File.Exists(pastaprojeto & "\Bats\" & nome_projeto & "_Versao_Cliente_cubo.bat") Then
                            Directory.CreateDirectory(xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\Bats")
                            IO.File.Copy(pastaprojeto & "\Bats\" & nome_projeto & "_Versao_Cliente_cubo.bat", xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\Bats\" & nome_projeto & "_Versao_Cliente_cubo.bat")
                        End If
                        'copia pasta de cenarios do projeto
                        If n = 10 Then pbProgresso.Value = 75
                        If Directory.Exists(pastaprojeto & "\cenarios\" & nome_projeto) Then
                            CopyDirectory(pastaprojeto & "\cenarios\" & nome_projeto, xpath & "\" & nome_projeto & "_" & nome_pasta_data & "\cenarios\" & nome_projeto)
                        End If

                        'zipa a copia do projeto
                        If n = 10 Then pbProgresso.Value = 80
                        If n = 10 Then
                            ' Renames "<name>_" to "<name>" so the zip entries and final folder
                            ' carry the plain project name.
                            Directory.Move(xpath & "\" & nome_projeto & "_" & nome_pasta_data, xpath & "\" & nome_projeto)
                            If File.Exists(xpath & "\" & nome_projeto & ".zip") Then File.Delete(xpath & "\" & nome_projeto & ".zip")
                            ' Each export rebuilds "<name>.zip" from scratch after deleting the
                            ' old archive; AddDirectory adds the folder's contents at the archive
                            ' root.
                            Using zip As ZipFile = New ZipFile()
                                Try
                                    zip.AddDirectory(xpath & "\" & nome_projeto)
                                    zip.Save(xpath & "\" & nome_projeto & ".zip")
                                    pbProgresso.Value = pbProgresso.Value + 3

                                Catch ex As Exception
                                    MessageBox.Show(ActiveForm, ex.Message)
                                    ' On a zip error the unzipped "<name>" folder is left in place
                                    ' and the progress bar stays where it was.
                                    Exit Sub

                                End Try
                                ' After a successful save only the zip remains in xpath.
                                Directory.Delete(xpath & "\" & nome_projeto, True)
                            End Using
                            If n = 10 Then pbProgresso.Value = 100
                            MessageBox.Show(ActiveForm, "Publicação efetuada com sucesso em: " & xpath & "\" & nome_projeto)
                        Else
                            MessageBox.Show(ActiveForm, "Cópia exportada com sucesso em: " & xpath & "\" & nome_projeto & "_" & nome_pasta_data)
                        End If

                    Else
                        MessageBox.Show(ActiveForm, "Erro ao realizar a cópia!")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recursively copies Src into Dest, creating Dest and overwriting files; returns True unless
    ''' an exception occurs at this level, in which case it shows the message and returns False.
    ''' </summary>
    Function CopyDirectory(ByVal Src As String, ByVal Dest As String, Optional ByVal bQuiet As Boolean = False, Optional aaba As Boolean = False) As Boolean
        Try
            If Not IO.Directory.Exists(Dest) Then IO.Directory.CreateDirectory(Dest)
            ' A trailing separator lets child names be appended by plain concatenation.
            If Dest.Substring(Dest.Length - 1, 1) <> IO.Path.DirectorySeparatorChar Then Dest = Dest + IO.Path.DirectorySeparatorChar
            Dim dirList() As String = IO.Directory.GetFileSystemEntries(Src)
            Dim File As String
            For Each File In dirList
                If IO.Directory.Exists(File) Then
                    ' The test looks at the whole lowercased path, not just the folder name:
                    ' copying from ...\ini\tabpage3 with aaba set skips every subfolder below it
                    ' and copies only its files.
                    Dim i As Integer = InStr(LCase(File), "tabpage")
                    If aaba And i > 0 Then Continue For
                    ' The nested result is ignored; a failure inside shows its own message, and
                    ' this level carries on with the next entry.
                    CopyDirectory(File, Dest & IO.Path.GetFileName(File), True, aaba)
                Else
                    ' Existing files in the destination are overwritten.
                    IO.File.Copy(File, Dest & IO.Path.GetFileName(File), True)
                End If
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the text after the last backslash by scanning from the end; "logos\a.png" becomes
    ''' "a.png".
    ''' </summary>
    Function extrai_path(ByVal txt As String) As String
        ' Set first so that text without any backslash, including an empty string, is returned
        ' unchanged.
        extrai_path = txt
        Dim nome As String = ""
        For i = Len(txt) To 1 Step -1
            If Mid(txt, i, 1) = "\" Then
                Return Mid(txt, i + 1)
            End If
        Next
    End Function

End Class
