Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.XtraMessageBox
Imports DevExpress.XtraSplashScreen
Imports SharpCompress.Archive
Imports SharpCompress.Common
Imports SharpCompress.Writer
Imports Ionic.Zip
Imports System.Drawing.Imaging
Imports System.Security


''' <summary>
''' Updates the application and then relaunches it, all from the form's Load event. Load reads
''' slash-separated command-line switches into the fields and the shared project folder, then calls
''' atualizar. atualizar shows a skinned splash built by mostrasplash and, with isquavino set,
''' downloads and unpacks the desktop update package and starts its installer. With isprojeto set,
''' it then downloads and unpacks the current project's zip, and finally calls abrir, which starts
''' the main executable and ends this process. grava_log and pconfig are helpers that both build
''' paths from pastaprojeto and projeto.
''' </summary>
Public NotInheritable Class SplashScreen
    Dim isquavino As Boolean = False
    Dim isprojeto As Boolean = False
    Dim versao As String = ""

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Splitting on "/" turns "/versao=2 /isquavino=True" into "", "versao=2 ",
        ' "isquavino=True". The empty first item matches nothing, and Trim strips the space left
        ' before the next slash. A value that itself contains "/" gets cut at that slash.
        Dim get_para As Object = Split(Command(), "/")
        Dim update As Boolean = False
        Dim i As Integer
        For i = 0 To UBound(get_para)
            ' Each switch name is matched case-insensitively anywhere in the item, and the value
            ' is everything after the first "=".
            Select Case InStr(LCase(get_para(i)), "versao=")
                Case Is > 0
                    Dim a As Integer = InStr(get_para(i), "=")
                    If a > 0 Then
                        versao = Trim(Mid(get_para(i), a + 1))
                    End If
            End Select
            Select Case InStr(LCase(get_para(i)), "isquavino=")
                Case Is > 0
                    Dim a As Integer = InStr(get_para(i), "=")
                    If a > 0 Then
                        ' Assigning the trimmed text to a Boolean converts it implicitly, so
                        ' "True", "False" or a number work. Any other text throws here, before the
                        ' update starts.
                        isquavino = Trim(Mid(get_para(i), a + 1))
                    End If
            End Select
            Select Case InStr(LCase(get_para(i)), "isprojeto=")
                Case Is > 0
                    Dim a As Integer = InStr(get_para(i), "=")
                    If a > 0 Then
                        isprojeto = Trim(Mid(get_para(i), a + 1))
                    End If
            End Select
            Select Case InStr(LCase(get_para(i)), "pastaprojeto=")
                Case Is > 0
                    ' Unlike the other switches, the value is not trimmed and is only the text
                    ' between the first and second "=", so a trailing space before the next "/"
                    ' stays in the folder path.
                    Dim arr2 As Object = Split(get_para(i), "=")
                    pastaprojeto = arr2(1)
            End Select
            Select Case InStr(LCase(get_para(i)), "update=")
                Case Is > 0
                    update = True
            End Select
        Next i
        atualizar()

    End Sub

    Public Sub abrir()
        Dim proc As New Process
        ' The working directory is set so that the relative FileName resolves against the
        ' application's own folder.
        proc.StartInfo.WorkingDirectory = Application.StartupPath 'Get Directory where program is launching... without "".
        proc.StartInfo.FileName = "FenraVel.exe"
        proc.Start()
        ' After a 15-second wait, End terminates the whole process, not just this form.
        Threading.Thread.Sleep(15000)
        End
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prefers the config file in the Configs subfolder. Otherwise it returns the root-folder path
    ''' even when that file does not exist either, leaving the caller's INIRead to handle a missing
    ''' file.
    ''' </summary>
    Public Function pconfig(nomeProjeto As String) As String
        Dim path_config As String
        If Not System.IO.File.Exists(pastaprojeto + "\Configs\config_" + nomeProjeto + ".ini") Then
            path_config = pastaprojeto + "\config_" + nomeProjeto + ".ini"
        Else
            path_config = pastaprojeto + "\Configs\config_" + nomeProjeto + ".ini"
        End If

        Return path_config
    End Function

    Public Sub atualizar()
        Dim lasdlls As DateTime
        Dim isAttVersao As Boolean
        Dim website As String
        Dim limpar As String
        Dim paste As Boolean
        Dim via As String
        Dim txt As String = "MenuBI"

        ' mostrasplash may return Nothing when no logo file is found, in which case the splash is
        ' shown without an image.
        Dim img As Image = mostrasplash(txt)
        SplashScreenManager.ShowSkinSplashScreen(img, "", "", "", "Atualizando...", Me)

        ' This sets the protocol process-wide, so every later WebClient HTTPS download negotiates
        ' TLS 1.2.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Dim webClient As New WebClient
        Dim path_config As String = pconfig(projeto)
        ' A non-blank lsite value in the project config replaces the built-in base URL for both
        ' the update package and the project zip.
        Dim lsite As String = INIRead(path_config, projeto, "lsite", "", False, False)
        Dim link As String = "https://www.updates.example"
        If Not Trim(lsite) = "" Then
            link = lsite
        End If

        Dim zipUrl As String = ""
        Dim localDirectory As String = pastaprojeto + "\MelleTecBI_Atualizacao"
        Dim success As Boolean = False

        Try
            If Not Directory.Exists(localDirectory) Then
                Directory.CreateDirectory(localDirectory)
            End If
            If Not Directory.Exists(localDirectory + "\BIWeb") Then
                Directory.CreateDirectory(localDirectory + "\BIWeb")
            End If
            Dim filePaths As String() = New String() {}

            If isquavino = True Then
                ' Only files at the top of the update folder are deleted; subfolders such as BIWeb
                ' and their contents are kept.
                filePaths = Directory.GetFiles(localDirectory, "*.*")
                Dim i As Integer = 0
                For i = 0 To filePaths.Length - 1
                    Try
                        File.Delete(filePaths(i))
                    Catch ex As Exception
                        MsgBox("Erro ao excluir arquivo: " & ex.Message)
                    End Try
                Next i

                Dim j As Integer

                ' Records the date, without time, of only the first DevExpress DLL that GetFiles
                ' returns. That date is the reference for the cleanup pass after extraction.
                filePaths = Directory.GetFiles(Application.StartupPath, "devexpress*.dll")
                For j = 0 To filePaths.Length - 1
                    Dim x As Date = File.GetLastWriteTime(filePaths(j))
                    lasdlls = x.Date
                    Exit For
                Next j


                zipUrl = link + "/FenraVel Atualizacao Desktop.zip"
                webClient.DownloadFile(zipUrl, pastaprojeto + "\MelleTecBI_Atualizacao\FenraVel Atualizacao Desktop.zip")

                Dim filename As String = pastaprojeto + "\MelleTecBI_Atualizacao"
                Using archive As IArchive = ArchiveFactory.Open(pastaprojeto + "\MelleTecBI_Atualizacao\FenraVel Atualizacao Desktop.zip")
                For Each entry As IArchiveEntry In archive.Entries
                    ' The comparison is exact and case-sensitive on the entry's full path, so only
                    ' a root-level entry with exactly that name is skipped and the running
                    ' executable is not overwritten.
                    If Not entry.IsDirectory AndAlso Not entry.FilePath = "FenraVel.exe" Then

                        Try
                            entry.WriteToDirectory(filename, ExtractOptions.ExtractFullPath Or ExtractOptions.Overwrite)
                        Catch ex As Exception
                            grava_log("erro ao atualizar", ex.Message, "")
                            ' Rethrowing after logging sends control to the outer Catch, which
                            ' shows a message and ends the process.
                            Throw
                        End Try
                    End If


                Next
                End Using

                Dim dt As Date

                filePaths = Directory.GetFiles(Application.StartupPath, "devexpress*.dll")
                For j = 0 To filePaths.Length - 1
                    Try
                        Dim x As Date = File.GetLastWriteTime(filePaths(j))
                        dt = x.Date
                        ' Any DevExpress DLL dated earlier than the reference date is deleted. For
                        ' example, if the first DLL was written on day 10, a DLL written on day 9
                        ' is removed and one written on day 10 is kept. Failures on a single file
                        ' are ignored.
                        If dt < lasdlls Then
                            File.Delete(filePaths(j))
                        End If
                    Catch ex As Exception
                    End Try
                Next j


                Dim proc As New Process
                proc.StartInfo.WorkingDirectory = localDirectory
                proc.StartInfo.FileName = "FenraVel Atualizacao Desktop.exe"
                proc.Start()
                ' The wait gives the installer time to start before this process goes on to the
                ' project step.
                Threading.Thread.Sleep(15000)

            End If

        Catch ex As Exception
            MsgBox("Erro ao baixar arquivos, versão não atualizada: " + ex.Message + vbCr + "O arquivo FenraVel Atualizacao Desktop.zip pode ser extraído na pasta raiz manualmente!")
            End
        End Try

        If isprojeto = True Then

            ' The project zip is looked up by the project name under the same base URL.
            zipUrl = link + "/" + projeto + ".zip"
            Try
                webClient.DownloadFile(zipUrl, pastaprojeto + "\" + projeto + ".zip")
            Catch ex As Exception
                MsgBox("Erro ao baixar arquivos, versão não atualizada: " + ex.Message)
                ' abrir ends the process, so after a failed download none of the project steps
                ' below run.
                abrir()
            End Try
            Dim proc As Process
            Dim srcpath As String = pastaprojeto
            'primeira vez que abre o projeto fazer de novo no local final
            If Not Directory.Exists(pastaprojeto + "\" + projeto) Then
                ' These folders and default INI entries form the initial layout for a project that
                ' has no folder yet.
                Directory.CreateDirectory(pastaprojeto + "\" + pasta)
                Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\ini")
                Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\ini\TabPage1")
                Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\Templates")
                INIWrite(path_config, projeto, "tabpages", "1", False)
                INIWrite(path_config, projeto, "tabpages1", "Aba 1", False)
                INIWrite(path_config, projeto, "caption", "Projeto", False)
                INIWrite(path_config, projeto, "telacheia", "sim", False)
                INIWrite(path_config, projeto, "mantercheia", "sim", False)
            End If

            'descompacta o arquivo do projeto atualizado
            If (File.Exists(pastaprojeto + "\" + projeto + ".zip")) Then
                ' GetProcessesByName takes the name without ".exe". Killing running instances
                ' releases their file locks before the project files are overwritten.
                Dim p As Process() = Process.GetProcessesByName("FenraVel")
                For Each proc In p
                    proc.Kill()
                Next

                If Not Directory.Exists(pastaprojeto + "\" + projeto) Then
                    Directory.CreateDirectory(pastaprojeto + "\" + projeto)
                End If


                Using zip1 As ZipFile = ZipFile.Read(pastaprojeto + "\" + projeto + ".zip")
                    Dim e1 As ZipEntry
                    ' here, we extract every entry, but we could extract conditionally based on entry name, size, date, etc.
                    For Each e1 In zip1
                        ' Each entry keeps its internal path under pastaprojeto, so the zip's own
                        ' folder structure decides where the project files land.
                        e1.Extract(pastaprojeto, ExtractExistingFileAction.OverwriteSilently)
                    Next
                End Using

                If (File.Exists(pastaprojeto + "\" + projeto + ".zip")) Then
                    ' Deleting the zip after extraction means the existence check above only finds
                    ' a freshly downloaded file.
                    File.Delete(pastaprojeto + "\" + projeto + ".zip")
                End If

            End If

        End If

        Dim cancelada As Boolean = False
        ' Without isquavino only the "already up to date" notice appears. With it, the splash is
        ' closed first so that the modal summary dialog is not hidden behind it.
        If isquavino = False Then
            MsgBox("Sua versão WINDOWS já está atualizada, não é necessário atualização!", MsgBoxStyle.OkOnly, Me.Text)
        Else
            If isquavino = True Then
                SplashScreenManager.CloseForm()
                Dim frm As New fluentform
                frm.Label1.Appearance.TextOptions.WordWrap = WordWrap.NoWrap
                frm.Label1.Text = "Versão windows atualizada!" + System.Environment.NewLine + "Ocorrendo erro ao abrir o sistema, o arquivo FenraVel Atualizacao Desktop.zip pode ser extraído na pasta raiz manualmente!"
                frm.Label1.Text = frm.Label1.Text + System.Environment.NewLine + System.Environment.NewLine + "Agora o FenraVel tem login/senha por default. Se voce nao tem login habilitado, entre com o padrao: <usuario>/<senha>"
                frm.Label1.Text = frm.Label1.Text + System.Environment.NewLine + System.Environment.NewLine + "Foi criado um ícone em sua área de trabalho e barra de ferramentas do Windows para acessar o FenraVel através do nome 'FenraVel Desktop'. Você também pode acessar o sistema, acessando sua pasta de instalação e clicando em FenraVel.exe"
                frm.Label1.Text = frm.Label1.Text + System.Environment.NewLine + System.Environment.NewLine + "** ATENÇÃO: O arquivo de menu foi substituido por essa nova reformulação, sendo assim, não é mais necessário utilizar o arquivo MenuMelleTecBI.exe para acessar seus projetos, sendo que todos itens estão concentrados no FenraVel.exe."
                frm.Label1.Text = frm.Label1.Text + System.Environment.NewLine + System.Environment.NewLine + "Qualquer dúvida estamos à disposição!"
                frm.Label1.Text = frm.Label1.Text + System.Environment.NewLine + "Equipe FenraVel."
                frm.ShowDialog()
                cancelada = True

            End If
        End If

        ' Every path through atualizar that reaches this point ends by relaunching the main
        ' program.
        abrir()

    End Sub


    ''' <summary>
    ''' Appends one timestamped line per call. Passing "limpa" truncates the file first, and so does
    ''' a log whose last write is before today, so each day starts a fresh file.
    ''' </summary>
    Public Sub grava_log(name As String, x1 As String, x2 As String, Optional limpa As String = "")
        ' Logging stays off unless the general settings explicitly set desativar_log to something
        ' other than "True", because the default when the key is missing is "True".
        If Trim(INIRead(spathg, "geral", "desativar_log", "True", False, False)) = "True" Then : Exit Sub : End If
        If Not Directory.Exists(pastaprojeto + "\log") Then
            Directory.CreateDirectory(pastaprojeto + "\log")
        End If
        If File.Exists(pastaprojeto + "\log\log_" + projeto + ".txt") Then
            Dim dt As Date = File.GetLastWriteTime(pastaprojeto + "\log\log_" + projeto + ".txt")
            ' The date is converted to text and back, a round trip through the current culture's
            ' date format; IsDate guards the parse.
            Dim dt1 As String = dt
            If IsDate(dt1) = True Then
                Dim dt1dt As Date = CDate(dt1)
                Dim data As Date = Now
                If dt1dt < data.Date Then
                    limpa = "limpa"
                End If
            End If
        End If

        Dim writer As TextWriter
        Dim writer1 As TextWriter

        If limpa = "limpa" Then
            writer = TextWriter.Synchronized(File.CreateText(pastaprojeto + "\log\log_" + projeto + ".txt"))
            writer.WriteLine(CStr(Now) + " Nome= " + name + " " + x1 + x2)
            writer.Close()
        Else
            writer1 = TextWriter.Synchronized(File.AppendText(pastaprojeto + "\log\log_" + projeto + ".txt"))
            writer1.WriteLine(CStr(Now) + " Nome= " + name + " " + x1 + x2)
            writer1.Close()
        End If
    End Sub

    ''' <summary>
    ''' Looks for a logo in this order: logo2 and then logo1 in the images folder, the same two in
    ''' the project root, and finally logotipo_icone.png in the project subfolder and then in the
    ''' root. It returns Nothing if none exists.
    ''' </summary>
    Function mostrasplash(txt As String) As Image
        Dim lpath As String = ""
        Dim x As String
        Dim txt1 As String
        Dim path_config As String
        Dim img As Image = Nothing
        path_config = pastaprojeto + "\Configs\config_" + txt + ".ini"
        txt1 = INIRead(path_config, txt, "logo2", "", False, False)  'se tem logo2 considera este para menu        
        x = INIRead(path_config, txt, "logo1", "", False, False)  'logo1 tem vazio  'para abrir este projeto aqui, considerar para barra e splash
        ' When logo2 is empty, this path names the images folder itself, so File.Exists is false
        ' and the search moves on.
        If File.Exists(pastaprojeto + "\images\" + txt1) Then
            lpath = pastaprojeto + "\images\" + txt1
        Else
            If File.Exists(pastaprojeto + "\images\" + x) Then
                lpath = pastaprojeto + "\images\" + x
            Else
                If File.Exists(pastaprojeto + "\" + txt1) Then
                    lpath = pastaprojeto + "\" + txt1
                Else
                    If File.Exists(pastaprojeto + "\" + x) Then
                        lpath = pastaprojeto + "\" + x
                    Else
                        If File.Exists(pastaprojeto + "\" + projeto + "\logotipo_icone.png") Then
                            lpath = pastaprojeto + "\" + projeto + "\logotipo_icone.png"
                        Else
                            If File.Exists(pastaprojeto + "\logotipo_icone.png") Then
                                lpath = pastaprojeto + "\logotipo_icone.png"
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If File.Exists(lpath) Then
            ' Image.FromFile keeps the file open for as long as the image is alive.
            img = Image.FromFile(lpath)
        End If
        Return img
    End Function


End Class
