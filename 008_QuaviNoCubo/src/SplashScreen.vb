' Shows a per-project splash logo chosen from the command line and the project's INI settings. The
' load handler first stops every quavino process, then takes the project name from the command
' line, and pconfig picks the INI file. A first pass looks in the project folder root, passes a
' matching image to form1.move_images and copies the logo under a standard name. A second pass
' looks in the images subfolder and loads the first match into PictureBox, with "fill" images
' docking to fill and hiding Label.
Imports System.Runtime.InteropServices

Public NotInheritable Class SplashScreen

    ''' <summary>
    ''' As a Gdi32 import, the runtime binds calls to the native export, so the body is never run.
    ''' </summary>
    <DllImport("Gdi32", EntryPoint:="CreateRoundRectRgn", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function CreateRoundRectRgn(
    ByVal X1 As Integer,
    ByVal Y1 As Integer,
    ByVal X2 As Integer,
    ByVal Y2 As Integer,
    ByVal X3 As Integer,
    ByVal Y3 As Integer) As Integer
        ' Leave this function empty
    End Function

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Records progress for the error message at the end: 0 before the INI read succeeds, 1
        ' after.
        Dim cont As Integer = 0
        Try

            Dim arrayparametros As Object, caminhopconfig, Logo As String
            ' Every running process named quavino is ended, and each one is awaited before the
            ' splash reads any settings.
            For Each p In Process.GetProcessesByName("quavino")
                p.Kill()
                p.WaitForExit()
            Next
            ' For a command line "abc/demonstracao", index 0 is "abc" and index 1 gives projeto
            ' "demonstracao"; UBound of at least 1 means at least one slash was present.
            arrayparametros = Split(Command(), "/")
            If UBound(arrayparametros) >= 1 And Command() <> "" Then
                projeto = Trim(arrayparametros(1))
            End If
            If commandline <> "" Then modo = arrayparametros(0)
            If projeto = String.Empty Then
                MessageBox.Show("Projeto não especificado nos parâmetros de inicialização do software, saindo.")
                End
            End If
            ' Prefers Configs\config_<projeto>.ini and otherwise uses config_<projeto>.ini beside
            ' the executable.
            caminhopconfig = pconfig(projeto)
            Logo = Trim(INI.INIRead(caminhopconfig, projeto, "logo1", "", False, False))
            cont = 1
            Dim path As String = "images\"

            ' The preference order is .jpg, fill.jpg, .png, fill.png, .bmp, fill.bmp in the
            ' project folder root, and a file counts only if logo1 contains the same extension.
            ' For example, with logo1 "x.png", an existing <projeto>.jpg is skipped.
            If System.IO.File.Exists(pastaprojeto & "\" & projeto & ".jpg") And InStr(Logo, ".jpg") > 0 Then
                path = form1.move_images(projeto & ".jpg")
            ElseIf System.IO.File.Exists(pastaprojeto & "\" & projeto & "fill.jpg") And InStr(Logo, ".jpg") > 0 Then
                path = form1.move_images(projeto & "fill.jpg")
            ElseIf System.IO.File.Exists(pastaprojeto & "\" & projeto & ".png") And InStr(Logo, ".png") > 0 Then
                path = form1.move_images(projeto & ".png")
            ElseIf System.IO.File.Exists(pastaprojeto & "\" & projeto & "fill.png") And InStr(Logo, ".png") > 0 Then
                path = form1.move_images(projeto & "fill.png")
            ElseIf System.IO.File.Exists(pastaprojeto & "\" & projeto & ".bmp") And InStr(Logo, ".bmp") > 0 Then
                path = form1.move_images(projeto & ".bmp")
            ElseIf System.IO.File.Exists(pastaprojeto & "\" & projeto & "fill.bmp") And InStr(Logo, ".bmp") > 0 Then
                path = form1.move_images(projeto & "fill.bmp")
            Else
                Dim arquivoLogo As Object = String.Empty
                ' True when logo1 is empty or names no file in the project folder, so logonovo.bmp
                ' is used as the fallback.
                If (Logo <> "" And System.IO.File.Exists(pastaprojeto & "\" & Trim(INI.INIRead(caminhopconfig, projeto, "logo1", "", False, False)))) = False Then
                    If System.IO.File.Exists(pastaprojeto & "\logonovo.bmp") = True Then
                        path = form1.move_images("logonovo.bmp")
                    End If
                    ' Becomes the copy source; if neither logonovo.bmp exists, arquivoLogo stays
                    ' empty.
                    If System.IO.File.Exists(pastaprojeto & "\images\logonovo.bmp") = True Then
                        arquivoLogo = pastaprojeto & "\images\logonovo.bmp"
                    End If
                Else
                    arquivoLogo = pastaprojeto & "\" & Logo
                End If

                ' Copies the logo as <projeto>fill.jpg when imagedock is "fill" and as
                ' <projeto>.jpg otherwise, unless that name already exists in images. Any copy
                ' failure is caught so the display pass still runs.
                Try
                    If INI.INIRead(caminhopconfig, projeto, "imagedock", "", False, False) = "fill" Then
                        If Not System.IO.File.Exists(pastaprojeto & "\images\" & projeto & "fill.jpg") Then
                            System.IO.File.Copy(arquivoLogo, pastaprojeto & "\" & path & projeto & "fill.jpg")
                        End If
                    Else
                        If Not System.IO.File.Exists(pastaprojeto & "\images\" & projeto & ".jpg") Then
                            System.IO.File.Copy(arquivoLogo, pastaprojeto & "\" & path & projeto & ".jpg")
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If

            ' The English demonstration uses a fixed English logo instead of the project search.
            If form1.idiomas = "EN" And projeto = "demonstracao" Then
                PictureBox.Load(pastaprojeto & "\images\logo_en-us.jpg")
                Label.Visible = False
            Else
                ' Reset is needed because the first pass may have replaced path with the
                ' move_images result. From here on, every candidate is read from the images
                ' subfolder.
                path = "images\"
                If System.IO.File.Exists(pastaprojeto & "\images\" & projeto & ".jpg") And InStr(Logo, ".jpg") > 0 Then
                    PictureBox.Load(pastaprojeto & "\" & path & projeto & ".jpg")
                ElseIf System.IO.File.Exists(pastaprojeto & "\images\" & projeto & "fill.jpg") And InStr(Logo, ".jpg") > 0 Then
                    PictureBox.Load(pastaprojeto & "\" & path & projeto & "fill.jpg")
                    PictureBox.Dock = DockStyle.Fill
                    Label.Visible = False
                ElseIf System.IO.File.Exists(pastaprojeto & "\images\" & projeto & ".png") And InStr(Logo, ".png") > 0 Then
                    PictureBox.Load(pastaprojeto & "\" & path & projeto & ".png")
                ElseIf System.IO.File.Exists(pastaprojeto & "\images\" & projeto & "fill.png") And InStr(Logo, ".png") > 0 Then
                    PictureBox.Load(pastaprojeto & "\" & path & projeto & "fill.png")
                    PictureBox.Dock = DockStyle.Fill
                    Label.Visible = False
                ElseIf System.IO.File.Exists(pastaprojeto & "\images\" & projeto & ".bmp") And InStr(Logo, ".bmp") > 0 Then
                    PictureBox.Load(pastaprojeto & "\" & path & projeto & ".bmp")
                ElseIf System.IO.File.Exists(pastaprojeto & "\images\" & projeto & "fill.bmp") And InStr(Logo, ".bmp") > 0 Then
                    PictureBox.Load(pastaprojeto & "\" & path & projeto & "fill.bmp")
                    PictureBox.Dock = DockStyle.Fill
                    Label.Visible = False
                Else
                    Dim arquivoLogo As Object = String.Empty
                    ' Falls back to loading the logo1 file directly, then images\logonovo.bmp. If
                    ' neither exists, PictureBox is left unchanged.
                    If (Logo <> "" And System.IO.File.Exists(pastaprojeto & "\" & Trim(INI.INIRead(caminhopconfig, projeto, "logo1", "", False, False)))) = True Then
                        arquivoLogo = pastaprojeto & "\" & Trim(INI.INIRead(caminhopconfig, projeto, "logo1", "", False, False))
                        PictureBox.Load(arquivoLogo)
                    Else
                        If System.IO.File.Exists(pastaprojeto & "\images\logonovo.bmp") = True Then
                            arquivoLogo = pastaprojeto & "\" & path & "logonovo.bmp"
                            PictureBox.Load(arquivoLogo)
                        End If
                    End If

                    ' Same copy step as in the first pass, but here a "fill" setting also docks
                    ' the picture and hides Label.
                    Try
                        If INI.INIRead(caminhopconfig, projeto, "imagedock", "", False, False) = "fill" Then
                            PictureBox.Dock = DockStyle.Fill
                            Label.Visible = False
                            If Not System.IO.File.Exists(pastaprojeto & "\images\" & projeto & "fill.jpg") Then
                                System.IO.File.Copy(arquivoLogo, pastaprojeto & "\" & path & projeto & "fill.jpg")
                            End If
                        Else
                            If Not System.IO.File.Exists(pastaprojeto & "\images\" & projeto & ".jpg") Then
                                System.IO.File.Copy(arquivoLogo, pastaprojeto & "\" & path & projeto & ".jpg")
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If
            ' Applied after every branch, including the English demonstration, so imagedock "fill"
            ' always docks the picture.
            If INI.INIRead(caminhopconfig, projeto, "imagedock", "", False, False) = "fill" Then
                PictureBox.Dock = DockStyle.Fill
            End If

            PictureBox.Refresh()
            Refresh()
        Catch ex As Exception
            ' The position number tells whether the failure came before or after the INI read.
            MsgBox("Erro splash posição: " & Trim(cont) & " " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' For nomeProjeto "abc", returns &lt;startup&gt;\Configs\config_abc.ini if that file exists,
    ''' else &lt;startup&gt;\config_abc.ini.
    ''' </summary>
    Function pconfig(nomeProjeto As String) As String

        If Not System.IO.File.Exists(Application.StartupPath & "\Configs\config_" & nomeProjeto & ".ini") Then
            Return Application.StartupPath & "\config_" & nomeProjeto & ".ini"
        Else
            Return Application.StartupPath & "\Configs\config_" & nomeProjeto & ".ini"
        End If

    End Function

End Class
