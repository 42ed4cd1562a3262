Imports System.IO
Imports System.Net

Public Class Form18
    ''' <summary>
    ''' Clicking the button only starts the publish; all checks and copying happen in publicar.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        publicar()
    End Sub
    Sub publicar()
        ' An empty destination does nothing: nothing is saved, nothing is copied and no message is
        ' shown.
        If TextEdit1.Text <> "" Then
            ' The destination is saved before copying starts, so it stays saved even if the copy
            ' fails.
            INIWrite(sPath, projeto, "publicar_pasta", TextEdit1.Text, False)
            ' A destination counts as FTP when "ftp" appears anywhere in it, in any case. Only
            ' non-FTP destinations get their ini and templates folders made here.
            If InStr(LCase(TextEdit1.Text), "ftp") <= 0 Then
                If Not Directory.Exists(TextEdit1.Text & "\ini") Then
                    Directory.CreateDirectory(TextEdit1.Text & "\ini")
                End If
                If Not Directory.Exists(TextEdit1.Text & "\templates") Then
                    Directory.CreateDirectory(TextEdit1.Text & "\templates")
                End If
            End If
            Dim pag As String = ""
            Try
                Dim tabpage As String = INIRead(Module1.sPath, projeto, "tabpages", "", False, False)
                ' Val gives 0 for an empty or non-numeric setting, so the loop is skipped. For
                ' example, "3" copies Tabpage1, Tabpage2 and Tabpage3.
                Dim pags As Integer = Val(tabpage)
                For i As Integer = 1 To pags
                    ' pag is kept outside the Try so the error message can name the last tab page
                    ' path tried. It is still empty if the failure comes before the loop.
                    pag = TextEdit1.Text & "\ini\TabPage" & Trim(i)

                    If InStr(LCase(TextEdit1.Text), "ftp") > 0 Then
                        ' CopyDirectoryftp shows its own message before returning False, so Exit
                        ' Sub quietly leaves the status text as it was.
                        If Not CopyDirectoryftp(pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(i), pag, True) Then Exit Sub
                    Else
                        nform.CopyDirectory(pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(i), pag, True, False)
                    End If
                Next
                If InStr(LCase(TextEdit1.Text), "ftp") > 0 Then
                    If Not CopyDirectoryftp(pastaprojeto & "\" & pasta & "\templates", TextEdit1.Text & "\templates", True) Then Exit Sub
                Else
                    nform.CopyDirectory(pastaprojeto & "\" & pasta & "\templates", TextEdit1.Text & "\templates", True, False)
                End If

                ' This line is reached only when every tab page and the templates folder were
                ' copied without a failure.
                status.Text = "Indicadores publicados com sucesso."
            Catch ex As Exception
                MessageBox.Show(ActiveForm, "erro ao copiar para: " & pag, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    'cria a pasta no ftp
    Function CreateDirectoryftp(ByVal Dir As String) As Boolean

        ' Backslashes are turned into forward slashes so the path can be used as an FTP URI.
        Dim request As FtpWebRequest = FtpWebRequest.Create(Replace(Dir, "\", "/"))

        request.Credentials = New Net.NetworkCredential(loginftp.Text, senhaftp.Text)

        request.Method = WebRequestMethods.Ftp.MakeDirectory
        ' The folder is made by sending the request; one that already exists is answered 550.
        Try
            ' Because any WebException is swallowed, the function returns True whether or not the
            ' folder was made.
            request.GetResponse().Close()
        Catch ex As WebException
        End Try

        Return True

    End Function
    ''' <summary>
    ''' txt is the remote target and path is the local file; the whole file is read into memory
    ''' before upload.
    ''' </summary>
    Public Sub copyftp(txt As String, path As String)
        Try
            '' Create new FTP client
            Dim request As FtpWebRequest = DirectCast(FtpWebRequest.Create(Replace(txt, "\", "/")), FtpWebRequest)

            '' Set credentials
            request.Credentials = New NetworkCredential(loginftp.Text, senhaftp.Text)

            '' Set FTP method
            request.Method = WebRequestMethods.Ftp.UploadFile

            '' Read file content to upload
            Dim uploadContent() As Byte = File.ReadAllBytes(path)

            '' Upload file to FTP
            Using requestStream As Stream = request.GetRequestStream()
                requestStream.Write(uploadContent, 0, uploadContent.Length)
            End Using
            ' Getting the response finishes the upload; the response is closed at once.
            Using response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
            End Using
        Catch ex As Exception
            MessageBox.Show(ActiveForm, "ftp= " & ex.Message)
            ' After its own message, the exception is thrown again so the caller's Catch shows a
            ' second message and returns False.
            Throw
        End Try
    End Sub

    'copiar para pasta ftp
    Function CopyDirectoryftp(Src As String, Dest As String, Optional bQuiet As Boolean = False) As Boolean

        Dim astr() As String

        Try
            ' Only non-FTP destinations are created locally, and a trailing separator is added to
            ' them.
            If InStr(LCase(Dest), "ftp") = 0 Then
                If Not Directory.Exists(Dest) Then Directory.CreateDirectory(Dest)
                If Not Dest.Substring(Dest.Length - 1, 1) = System.IO.Path.DirectorySeparatorChar Then
                    Dest = Dest & System.IO.Path.DirectorySeparatorChar
                End If
                If Not Directory.Exists(Dest) Then Directory.CreateDirectory(Dest)
            End If

            Dim strFile As String
            ' The entries are both files and subfolders; subfolders are handled by calling this
            ' function again.
            astr = Directory.GetFileSystemEntries(Src)

            For Each strFile In astr
                If Directory.Exists(strFile) Then
                    ' A failure in a subfolder stops the whole copy and is passed up through every
                    ' level.
                    If Not CopyDirectoryftp(strFile, Dest & "\" & System.IO.Path.GetFileName(strFile), False) Then Return False
                Else
                    If InStr(LCase(Dest), "ftp") > 0 Then
                        ' The remote folder is requested again before each file. A subfolder with
                        ' no files is never made on the server.
                        CreateDirectoryftp(Dest)
                    End If
                    copyftp(Dest & "\" & System.IO.Path.GetFileName(strFile), strFile)
                End If
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
            ' Returning False makes publicar exit without setting the success status.
            Return False
        End Try
    End Function
    Private Sub Form18_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = nform.Icon
        Me.Text = nform.Text
        TextEdit1.Text = INIRead(sPath, projeto, "publicar_pasta")
        loginftp.Text = INIRead(sPath, projeto, "login_ftp")
        senhaftp.Text = INIRead(sPath, projeto, "senha_ftp")

        Dim aut As String = INIRead(sPath, projeto, "publicar_automatico")
        Try
            If aut <> "" Then

                ' The saved text is converted to Boolean; "True" or "False" work, and any other
                ' text throws and falls back to False.
                CheckEdit1.Checked = aut
            Else
                CheckEdit1.Checked = False
            End If
        Catch ex As Exception
            CheckEdit1.Checked = False
        End Try
        If TextEdit1.Text = "" Then
            ' If no destination has been saved, a default path is built from the project and
            ' folder names.
            TextEdit1.Text = "C:\inetpub\wwwroot\biweb_dados\" & projeto & "\cockpit\Quavino\" & pasta
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' Hiding the form keeps the instance and its field values for the next time it is shown.
        Me.Hide()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        INIWrite(sPath, projeto, "publicar_pasta", TextEdit1.Text, False)
        ' The Boolean is written as text, and Form18_Load converts it back when it reads it.
        INIWrite(sPath, projeto, "publicar_automatico", CheckEdit1.Checked, False)

        INIWrite(sPath, projeto, "login_ftp", loginftp.Text, False)
        INIWrite(sPath, projeto, "senha_ftp", senhaftp.Text, False)
        status.Text = "Configurações salvas."
    End Sub
End Class
