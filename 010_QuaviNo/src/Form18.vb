Imports System.Net
''' <summary>
''' Publishes a project's per-tab INI folders and its templates folder to a destination, which is
''' either a local folder or an FTP location, and keeps the publishing settings in the project's INI
''' section. Load fills the fields from the INI file, Salvar writes them back, and publicar copies
''' the data. Any destination whose lowercased text contains "ftp" is treated as FTP. In that case
''' CopyDirectoryftp walks the local source tree, asks the server to create each target folder, and
''' uploads each file through copyftp with the credentials typed in the form.
''' </summary>
Public Class Form18
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        publicar()

    End Sub
    Public Sub publicar()

        ' An empty destination does nothing. The path is saved before copying, so it is kept even
        ' if the copy later fails.
        If TextEdit1.Text <> "" Then

            Call INI.INIWrite(sPath, projeto, "publicar_pasta", TextEdit1.Text, False)
            ' The "ftp" test matches anywhere in the path, not only at the start as a scheme.
            If InStr(LCase(TextEdit1.Text), "ftp") > 0 Then

            Else
                If IO.Directory.Exists(TextEdit1.Text & "\ini") = False Then
                    IO.Directory.CreateDirectory(TextEdit1.Text & "\ini")

                End If

                If IO.Directory.Exists(TextEdit1.Text & "\templates") = False Then
                    IO.Directory.CreateDirectory(TextEdit1.Text & "\templates")

                End If
            End If


            Dim pag As String = ""
            Dim i As Integer
            Dim txt As String
            Dim total_menu As Integer

            Try
                txt = INI.INIRead(sPath, projeto, "tabpages", "", False, False)
                ' Val turns empty or non-numeric text into 0, so no tab folders are copied and
                ' only templates are published. For example, "3" copies TabPage1 to TabPage3.
                total_menu = Val(txt)
                For i = 1 To total_menu

                    ' pag is also used by the error message, so it names the last tab folder
                    ' attempted.
                    pag = TextEdit1.Text & "\ini\TabPage" & Trim(i)

                    If InStr(LCase(TextEdit1.Text), "ftp") > 0 Then

                        ' An FTP failure ends the publish with no status change, because
                        ' CopyDirectoryftp has already shown its own message.
                        If Not CopyDirectoryftp(pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(i), pag, True) Then Exit Sub
                    Else
                        ' The result is not checked here. Only an exception it throws reaches the
                        ' Catch below.
                        form1.CopyDirectory(pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(i), pag, True, False)
                    End If
                Next
                If InStr(LCase(TextEdit1.Text), "ftp") > 0 Then
                    If Not CopyDirectoryftp(pastaprojeto & "\" & pasta & "\templates", TextEdit1.Text & "\templates", True) Then Exit Sub
                Else
                    form1.CopyDirectory(pastaprojeto & "\" & pasta & "\templates", TextEdit1.Text & "\templates", True, False)
                End If


                status.Text = "Indicadores publicados com sucesso."
            Catch ex As Exception
                ' pag still holds the last tab path, even when the templates copy was the step
                ' that failed.
                MessageBox.Show(Form.ActiveForm, "erro ao copiar para: " & pag, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If


    End Sub
    ''' <summary>
    ''' Returns False on any WebException, including a refusal because the folder already exists.
    ''' Callers ignore the result, so uploads go on anyway.
    ''' </summary>
    Public Function CreateDirectoryftp(ByVal Dir As String) As Boolean
        ' Backslashes from the local-style paths are turned into the forward slashes that URIs
        ' need.
        Dim request As FtpWebRequest = WebRequest.Create(Replace(Dir, "\", "/"))
        request.Credentials = New NetworkCredential(loginftp.Text, senhaftp.Text)
        request.Method = WebRequestMethods.Ftp.MakeDirectory
        Try
            request.GetResponse().Close()
        Catch ex As WebException
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' txt is the remote target URI and path is the local file. The whole file is read into memory
    ''' and written in one call.
    ''' </summary>
    Public Sub copyftp(ByVal txt As String, ByVal path As String)
        Try
            Dim request As FtpWebRequest
            request = WebRequest.Create(Replace(txt, "\", "/"))
            request.Credentials = New NetworkCredential(loginftp.Text, senhaftp.Text)
            request.Method = WebRequestMethods.Ftp.UploadFile
            Dim b() As Byte = System.IO.File.ReadAllBytes(path)
            Using s As IO.Stream = request.GetRequestStream()
                s.Write(b, 0, b.Length)
            End Using
            ' Getting the response completes the upload, and disposing it closes the connection.
            Using response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
            End Using

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "ftp= " & ex.Message)
            ' The rethrow lets CopyDirectoryftp's Catch show a second message and return False.
            Throw
        End Try

    End Sub

    Public Function CopyDirectoryftp(ByVal Src As String, ByVal Dest As String, Optional ByVal bQuiet As Boolean = False) As Boolean

        Dim fName As String
        Dim subDirs() As String
        Try
            ' ensure the target directory exists
            If InStr(LCase(Dest), "ftp") = 0 Then
                If System.IO.Directory.Exists(Dest) = False Then
                    System.IO.Directory.CreateDirectory(Dest)
                End If
                If Not Dest.Substring(Dest.Length - 1, 1) = IO.Path.DirectorySeparatorChar Then
                    Dest += IO.Path.DirectorySeparatorChar
                End If

                If System.IO.Directory.Exists(Dest) = False Then
                    System.IO.Directory.CreateDirectory(Dest)
                End If
            End If

            ' Returns both files and subfolders of the local source, so both branches below are
            ' used.
            subDirs = System.IO.Directory.GetFileSystemEntries(Src)
            ' this is all that is necessary to 
            ' perform the file copy
            For Each fName In subDirs
                If System.IO.Directory.Exists(fName) Then
                    ' A failure in any subfolder stops the whole copy.
                    If Not CopyDirectoryftp(fName, Dest & "\" & System.IO.Path.GetFileName(fName), False) Then Return False
                Else
                    If InStr(LCase(Dest), "ftp") > 0 Then
                        ' Sent before every file, so after the first success the later requests
                        ' are expected to fail quietly.
                        CreateDirectoryftp(Dest)
                    End If
                    copyftp(Dest & "\" & System.IO.Path.GetFileName(fName), fName)

                End If
            Next
            ' An empty source folder returns True without creating anything on the FTP side.
            Return True

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
            Return False
        End Try

    End Function

    Private Sub Form18_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = form1.Text
        TextEdit1.Text = INI.INIRead(sPath, projeto, "publicar_pasta")
        loginftp.Text = INI.INIRead(sPath, projeto, "login_ftp")
        senhaftp.Text = INI.INIRead(sPath, projeto, "senha_ftp")
        Dim txt As String
        txt = INI.INIRead(sPath, projeto, "publicar_automatico")
        Try
            If txt <> "" Then
                ' Text that CBool cannot convert throws, and the Catch leaves the box unchecked.
                CheckEdit1.Checked = CBool(txt)
            Else
                CheckEdit1.Checked = False
            End If
        Catch ex As Exception
            CheckEdit1.Checked = False
        End Try

        If TextEdit1.Text = "" Then
            ' Default destination built from projeto and pasta when no path was saved.
            TextEdit1.Text = "C:\inetpub\wwwroot\biweb_dados\" & projeto & "\cockpit\Quavino\" & pasta
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' Hiding keeps this instance and its field values for the next time it is shown.
        Me.Hide()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Call INI.INIWrite(sPath, projeto, "publicar_pasta", TextEdit1.Text, False)
        Call INI.INIWrite(sPath, projeto, "publicar_automatico", CheckEdit1.Checked, False)
        Call INI.INIWrite(sPath, projeto, "login_ftp", loginftp.Text, False)
        Call INI.INIWrite(sPath, projeto, "senha_ftp", senhaftp.Text, False)
        ' Saving stores the settings only; publishing happens only through SimpleButton1.
        status.Text = "Configurações salvas."
    End Sub
End Class
