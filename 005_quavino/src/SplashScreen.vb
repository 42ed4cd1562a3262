Imports System.IO
Imports Ionic.Zip
Imports System.Net
Imports SharpCompress.Archives
Imports SharpCompress.Common

''' <summary>
''' Splash form that reads the launch arguments, optionally runs an update, shows a project logo in
''' a rounded borderless window, and then starts the main executable and closes itself 15 seconds
''' later.
''' </summary>
Public NotInheritable Class SplashScreen
	''' <summary>
	''' Set from the "isquavino=" and "isprojeto=" launch options; they choose which parts of
	''' atualizar run.
	''' </summary>
	Dim isquavino As Boolean = False
	Dim isprojeto As Boolean = False
	''' <summary>
	''' Set from "versao="; abrir fills it with "32" or "64" when it is still blank, and it picks
	''' the executable to launch.
	''' </summary>
	Dim versao as String = ""
	''' <summary>
	''' Returns a Win32 region handle for a rectangle with elliptical corners; the load handler uses
	''' it to round the form's corners.
	''' </summary>
	Private Declare Function CreateRoundRectRgn Lib "Gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer
	Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Long) As IntPtr
	Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
	Private Declare Function SetFocus Lib "user32.dll" (ByVal hwnd As Integer) As Integer
	Public Declare Function ShowWindow Lib "user32.dll" (ByVal hwnd As Long, ByVal nCmdShow As Long) As Long

	Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Command() is split on "/": element 0 is the mode, element 1 the project name, and
		' elements from 2 on are key=value options. For example, "edit/Vendas/versao=64/update=1"
		' gives modo "edit", projeto "Vendas", versao "64" and update True.
		Dim y = Split(Command(), "/")

		' The UBound check makes sure y(1) exists before it is read.
		If UBound(y) >= 1 And Command() <> "" Then
			projeto = Trim(y(1))
		End If


		If Command() <> "" Then
			modo = y(0)
		End If

		' Without a project name, none of the per-project paths below can be built, so the process
		' ends at once.
		If projeto = String.Empty Then

			MessageBox.Show("Projeto não especificado nos parâmetros de inicialização do software, saindo.")
			End

		End If

		Dim update As Boolean = False

		For k = 2 To UBound(y)

			' Matching ignores case and finds the key anywhere in the token; the value is
			' everything after the first "=".
			If InStr(LCase(y(k)), "versao=") > 0 Then
				Dim i = InStr(y(k), "=")
				If i > 0 Then
					versao = Trim(Mid(y(k), i + 1))
				End If
			End If


			If InStr(LCase(y(k)), "isquavino=") > 0 Then
				Dim i = InStr(y(k), "=")
				If i > 0 Then
					' The text is converted to Boolean implicitly, so it must be "True", "False"
					' or a number, or the conversion throws.
					isquavino = Trim(Mid(y(k), i + 1))
				End If
			End If

			If InStr(LCase(y(k)), "isprojeto=") > 0 Then
				Dim i = InStr(y(k), "=")
				If i > 0 Then
					isprojeto = Trim(Mid(y(k), i + 1))
				End If
			End If

			If InStr(LCase(y(k)), "pastaprojeto=") > 0 Then
				' Split keeps only the text between the first and second "=", so
				' "pastaprojeto=C:\a=b" yields "C:\a".
				Dim x = Split(y(k), "=")
				pastaprojeto = x(1)
			End If

			' Only the presence of the key matters; "update=0" also turns updating on.
			If InStr(LCase(y(k)), "update=") > 0 Then
				update = True
			End If

		Next

		' When nabrir is "True", a running main app is brought to the front and this instance
		' exits instead of starting a second copy. This reads the Configs path directly rather
		' than going through pconfig.
		If Trim(INI.INIRead(pastaprojeto & "\Configs\" & "config_" & projeto & ".ini", projeto, "nabrir")) = "True" Then

			For Each Process As Process In Process.GetProcesses()

				' The substring test catches both the quavinoapp and quavinoapp64 process names.
				If InStr(LCase(Process.ProcessName), "quavinoapp") > 0 Then
					SetForegroundWindow(Process.MainWindowHandle)
					SetFocus(Process.MainWindowHandle)
					End
				End If

			Next

		End If

		' The update runs before the window is shaped. atualizar calls abrir itself, which is why
		' abrir is skipped at the end when update is set.
		If update Then
			atualizar()
		End If



		Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
		' The region is built from the current Width and Height, so resizing the form afterwards
		' would not reshape it.
		Dim hRgn As IntPtr = New IntPtr(CreateRoundRectRgn(0, 0, Me.Width, Me.Height, 20, 20))
		Me.Region = Region.FromHrgn(hRgn)
		Me.Region.ReleaseHrgn(hRgn)

		' Uses the Configs\config_<projeto>.ini file when it exists, otherwise the same name in
		' the project root.
		Dim Arquivoconfig As String = pconfig(projeto)

		Dim logo1 = Trim(INI.INIRead(Arquivoconfig, projeto, "logo1", "", False, False))

		Dim caminho As String = "images\"

		Dim arqbanco As String = Application.StartupPath + "\configs\config1.ini"


		Dim pathcriptografado As String = String.Empty

		' When the configured logo1 is present in the project root, nothing happens here;
		' otherwise an older logonovo.bmp is moved into images if one exists.
		If logo1 <> "" And File.Exists(pastaprojeto & "\" & Trim(INI.INIRead(Arquivoconfig, projeto, "logo1", "", False, False))) Then

		Else

			If File.Exists(pastaprojeto & "\logonovo.bmp") Then

				caminho = move_images("logonovo.bmp")

			End If

		End If
		' Failures while copying the project image are swallowed so that startup continues.
		Try


			If INI.INIRead(Arquivoconfig, projeto, "imagedock", "", False, False) = "fill" Then
				PictureBox.Dock = DockStyle.Fill
				Label.Visible = False
				If File.Exists(pastaprojeto & "\" & projeto & "fill.jpg") Then

				Else

					File.Copy(pathcriptografado, pastaprojeto & "\" & caminho & projeto & "fill.jpg")

				End If
			Else
				If File.Exists(pastaprojeto & "\" & projeto & ".jpg") Then

				Else

					File.Copy(pathcriptografado, pastaprojeto & "\" & caminho & projeto & ".jpg")

				End If
			End If

		Catch ex As Exception

		End Try

		caminho = "images\"
		Dim caminhologos = "images\"

		' move_images returns "" when the file is not in the root either, so the check below then
		' looks in the project root.
		If Not File.Exists(pastaprojeto & "\images\" & logo1) Then
			caminhologos = move_images(logo1)
		End If

		If File.Exists(pastaprojeto & "\" & caminhologos & logo1) Then

			PictureBox.Load(pastaprojeto & "\" & caminhologos & logo1)

		Else
			' Fallback order: the configured logo, then logotipo_icone.png in the project's own
			' subfolder, then the same file under images, moved there from the root if needed.
			If File.Exists(pastaprojeto & "\" & projeto & "\logotipo_icone.png") Then

				PictureBox.Load(pastaprojeto & "\" & projeto & "\logotipo_icone.png")

			Else
				If Not File.Exists(pastaprojeto & "\images\logotipo_icone.png") Then

					caminhologos = move_images("logotipo_icone.png")
				End If
				If File.Exists(pastaprojeto & "\" & caminhologos & "logotipo_icone.png") Then
					PictureBox.Load(pastaprojeto & "\" & caminhologos & "logotipo_icone.png")

				End If
			End If
		End If

		' Fill docking is applied again after the picture loads, whatever the earlier try block
		' did.
		If INI.INIRead(Arquivoconfig, projeto, "imagedock", "", False, False) = "fill" Then
			PictureBox.Dock = DockStyle.Fill
		End If

		PictureBox.Refresh()
		Me.Refresh()
		If Not update Then
			abrir()
		End If

	End Sub


	Public Sub abrir()

		Dim proc As New Process

		proc.StartInfo.WorkingDirectory = Application.StartupPath

		' With no version given, the OS bitness decides and "/versao=NN" is added to the child's
		' arguments, so it sees it as an option token. On 64-bit Windows, "edit/Vendas" becomes
		' "edit/Vendas/versao=64".
		If Trim(versao) = "" Then
			If LCase(Environment.Is64BitOperatingSystem) = "true" Then
				versao = "64"
			Else
				versao = "32"
			End If

			proc.StartInfo.Arguments = Command() & "/versao=" & versao


		Else
			proc.StartInfo.Arguments = Command()

		End If
		' Any value other than "32" selects the 64-bit executable; for example, "86" launches
		' quavinoapp64.exe.
		If versao <> "32" Then

			proc.StartInfo.FileName = "quavinoapp64.exe"
		Else
			proc.StartInfo.FileName = "quavinoapp.exe"

		End If
		If Type.GetType("Mono.Runtime") IsNot Nothing Then proc.StartInfo.Arguments = proc.StartInfo.Arguments.Replace("\", "\\") ' Mono's Process.Start drops single backslashes
		proc.Start()

		' The handler stops and disposes the timer before closing, so the splash is closed only
		' once.
		Dim fechar As New System.Windows.Forms.Timer With {.Interval = 15000}
		AddHandler fechar.Tick, Sub(s, a)
									fechar.Stop()
									fechar.Dispose()
									Me.Close()
								End Sub
		fechar.Start()
	End Sub


	''' <summary>
	''' Makes sure a file ends up in the project's images folder. It returns "images\" when the file
	''' is already there or was moved there, and "" otherwise; callers put the result in front of
	''' the file name. A failed move, for example when images does not exist, is swallowed and
	''' returns "".
	''' </summary>
	Public Function move_images(str As String) As String

		Dim caminho As String = ""

		Try

			If File.Exists(pastaprojeto & "\" & str) Then

				If File.Exists(pastaprojeto & "\images\" & str) Then
					caminho = "images\"
				Else

					File.Move(pastaprojeto & "\" & str, pastaprojeto & "\images\" & str)
					caminho = "images\"
				End If
			End If
		Catch ex As Exception

		End Try

		Return caminho

	End Function

	Function pconfig(nomeProjeto As String) As String
		' With projeto "Vendas", this returns <pastaprojeto>\Configs\config_Vendas.ini if that
		' file exists, otherwise <pastaprojeto>\config_Vendas.ini.
		If Not File.Exists(pastaprojeto & "\Configs\" & "config_" & nomeProjeto & ".ini") Then
			Return pastaprojeto & "\" & "config_" & nomeProjeto & ".ini"
		Else
			Return pastaprojeto & "\Configs\" & "config_" & nomeProjeto & ".ini"
		End If

	End Function

	''' <summary>
	''' Downloads and extracts the application archive (isquavino) and then the project archive
	''' (isprojeto), reports the result and always ends by calling abrir.
	''' </summary>
	Sub atualizar()

		' TLS 1.2 is forced before any WebClient request is made.
		ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

		Dim Download As New WebClient
		Dim urlini As String
		Dim update As String

		Dim arq As String = pconfig(projeto)

		urlini = INI.INIRead(arq, projeto, "lsite", "", False, False)


		update = "https://www.updates.example"
		' A non-blank lsite key in the project config replaces the default base address.
		' update.rar and <projeto>.zip are both fetched from under that base.
		If Trim(urlini) <> "" Then
			update = urlini
		End If

		Dim WaitDiaglo As New waitdialog
		WaitDiaglo.Show()
		WaitDiaglo.Refresh()
		Dim lastupdate As String = ""
		Dim dirtemp = pastaprojeto & "\" & "MelleTecBI_Atualizacao"

		Dim erro As Boolean = False
		Try


			If Not System.IO.Directory.Exists(dirtemp) Then
				System.IO.Directory.CreateDirectory(dirtemp)
			End If

			If Not System.IO.Directory.Exists(dirtemp + "\BIWeb") Then
				System.IO.Directory.CreateDirectory(dirtemp + "\BIWeb")
			End If

			Dim files() As String = New String() {}

			' Only the top-level files of the temp folder are deleted; its subfolders are kept.
			If isquavino Then
				files = Directory.GetFiles(dirtemp, "*.*")

				For i As Integer = 0 To files.Length - 1
					Try
						File.Delete(files(i))
					Catch ex As Exception
						MsgBox("Erro ao excluir arquivo: " & ex.Message)
					End Try
				Next

			End If

			If isquavino Then

				' LCase plus Like makes the name match case-insensitive. Only the first match's
				' last-write day is kept (Exit For). If no DLL matches, dataultimos keeps its
				' default Date, and the deletion pass below removes nothing.
				files = Array.FindAll(Directory.GetFiles(Application.StartupPath, "*.dll"), Function(f) LCase(Path.GetFileName(f)) Like "devexpress*.dll") ' Mono: names are case-sensitive
				Dim dataultimos As Date
				For i As Integer = 0 To files.Length - 1
					dataultimos = File.GetLastWriteTime(files(i)).Date
					Exit For
				Next

				WaitDiaglo.Text = "Atualizando versão Windows"
				WaitDiaglo.Label1.Text = "Baixando versão windows..."
				WaitDiaglo.Show()
				WaitDiaglo.Refresh()
				lastupdate = update & "/update.rar"
				Download.DownloadFile(lastupdate, pastaprojeto & "\" & "update.rar")
				Dim filedestino As String = pastaprojeto
				Dim fileorigem As String = pastaprojeto & "\" & "update.rar"
				' ArchiveFactory detects the archive format. Entries are extracted with their
				' paths into the project folder, overwriting existing files. The "quavino.exe"
				' entry is skipped, and a failure on one entry is logged without stopping the
				' rest.
				Using archive = ArchiveFactory.Open(fileorigem)
				For Each entry In archive.Entries
					If Not entry.IsDirectory Then
						If entry.Key = "quavino.exe" Then
						Else
							Try
								entry.WriteToDirectory(filedestino, New ExtractionOptions With {.ExtractFullPath = True, .Overwrite = True})
							Catch ex As Exception
								grava_log("erro ao atualizar", ex.Message, "")
							End Try
						End If
					End If
				Next
				End Using

				' After extraction, matching DLLs whose last-write day is earlier than the
				' reference day taken before the download are deleted.
				files = Array.FindAll(Directory.GetFiles(Application.StartupPath, "*.dll"), Function(f) LCase(Path.GetFileName(f)) Like "devexpress*.dll") ' Mono: names are case-sensitive
				For i As Integer = 0 To files.Length - 1
					Try
						Dim datazero = File.GetLastWriteTime(files(i)).Date
						If datazero < dataultimos Then
							File.Delete(files(i))
						End If
					Catch ex As Exception

					End Try
				Next
			End If

		Catch ex As Exception
			' Any failure in this part ends the update: the project archive is not fetched and the
			' app is launched anyway.
			MsgBox("Erro ao baixar arquivos, versão não atualizada: " & ex.Message & vbCr & "O arquivo update.rar pode ser extraído na pasta raiz manualmente!")
			abrir()
			Return
		End Try

		If isprojeto Then
			WaitDiaglo.Text = "Atualizando versão do projeto"
			WaitDiaglo.Label1.Text = "Baixando versão do projeto..."
			WaitDiaglo.Show()
			WaitDiaglo.Refresh()

			lastupdate = update & "/" & projeto & ".zip"
			Try
				Download.DownloadFile(lastupdate, pastaprojeto & "\" & projeto & ".zip")
			Catch ex As Exception
				MsgBox("Erro ao baixar arquivos, versão não atualizada: " & ex.Message)
				abrir()
				Return
			End Try
			Dim filedestino As String = pastaprojeto

			' For a project that is new here, a folder skeleton is created and default tab,
			' caption and full-screen keys are written to the config.
			If Not System.IO.Directory.Exists(pastaprojeto & "\" & projeto) Then
				pasta = projeto
				System.IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta)
				System.IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\ini")
				System.IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\ini\TabPage1")
				System.IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\Templates")
				INI.INIWrite(arq, projeto, "tabpages", "1", False)
				INI.INIWrite(arq, projeto, "tabpages1", "Aba 1", False)
				INI.INIWrite(arq, projeto, "caption", "Projeto", False)
				INI.INIWrite(arq, projeto, "telacheia", "sim", False)
				INI.INIWrite(arq, projeto, "mantercheia", "sim", False)
			End If

			'Check if file was downloaded
			If System.IO.File.Exists(pastaprojeto & "\" & projeto & ".zip") Then

				' Running instances of these executables are killed before extraction, so that
				' files they hold open can be overwritten.
				Dim procs1 As Process() = Process.GetProcessesByName("menumelletec")
				For Each p In procs1
					p.Kill()
				Next
				Dim procs132 As Process() = Process.GetProcessesByName("menumelletec32")
				For Each p In procs132
					p.Kill()
				Next
				Dim procs2 As Process() = Process.GetProcessesByName("quavinoapp")
				For Each p In procs2
					p.Kill()
				Next
				Dim procs264 As Process() = Process.GetProcessesByName("quavinoapp64")
				For Each p In procs264
					p.Kill()
				Next
				If Not System.IO.Directory.Exists(pastaprojeto & "\" & projeto) Then
					System.IO.Directory.CreateDirectory(pastaprojeto & "\" & projeto)
				End If

				' Every zip entry is extracted relative to the project folder, overwriting
				' silently; the zip is then deleted.
				Using zip1 As ZipFile = ZipFile.Read(pastaprojeto & "\" & projeto & ".zip")
					Dim eAndM As ZipEntry
					For Each eAndM In zip1
						eAndM.Extract(pastaprojeto, ExtractExistingFileAction.OverwriteSilently)
					Next
				End Using

				If File.Exists(pastaprojeto & "\" & projeto & ".zip") Then
					File.Delete(pastaprojeto & "\" & projeto & ".zip")
				End If
			End If

		End If

		WaitDiaglo.Close()
		Dim atualizado As Boolean = False
		' The message depends only on isquavino, not on whether the project download succeeded.
		If Not isquavino Then


			MsgBox("Sua versão WINDOWS já está atualizada, não é necessário atualização!", , Me.Text)
		ElseIf isquavino Then
			MsgBox("Versão windows atualizada!" & vbCr &
			"Ocorrendo erro ao abrir o sistema, o arquivo update.rar pode ser extraído na pasta raiz manualmente!", , Me.Text)
			atualizado = True
		End If

		abrir()
	End Sub

	''' <summary>
	''' Writes one line to log\log_&lt;projeto&gt;.txt. Logging is skipped unless the global
	''' config's desativar_log holds something other than "True"; a missing key reads as "True".
	''' </summary>
	Sub grava_log(name As String, x1 As String, x2 As String, Optional limpa As String = "")
		If Trim(INI.INIRead(spathg, "geral", "desativar_log", "True", False, False)) = "True" Then
			Exit Sub
		End If
		If Not System.IO.Directory.Exists(pastaprojeto & "\" & "log") Then
			System.IO.Directory.CreateDirectory(pastaprojeto & "\" & "log")
		End If

		Dim datamodif As String

		If File.Exists(pastaprojeto & "\log\" & "log_" & projeto & ".txt") Then
			' The date is stored as text and converted back. A log last written before today is
			' recreated instead of appended, so the file holds only the current day's entries;
			' passing limpa = "limpa" forces the same truncation.
			datamodif = File.GetLastWriteTime(pastaprojeto & "\log\" & "log_" & projeto & ".txt")

			If IsDate(datamodif) Then
				If CDate(datamodif) < (Now).Date Then
					limpa = "limpa"
				End If
			End If
		End If

		If limpa = "limpa" Then
			Dim TW1 As System.IO.TextWriter
			TW1 = System.IO.TextWriter.Synchronized(System.IO.File.CreateText(pastaprojeto & "\log\" & "log_" & projeto & ".txt"))
			TW1.WriteLine(Now & " " & "Nome= " & name & " " & x1 & x2)
			TW1.Close()
		Else
			Dim TW1 As System.IO.TextWriter
			TW1 = System.IO.TextWriter.Synchronized(System.IO.File.AppendText(pastaprojeto & "\log\" & "log_" & projeto & ".txt"))
			TW1.WriteLine(Now & " " & "Nome= " & name & " " & x1 & x2)
			TW1.Close()
		End If

	End Sub
End Class
