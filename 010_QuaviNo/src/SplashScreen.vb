' Prepares the startup splash. It ends running processes named quavino and reads the mode and
' project from the slash-separated command line. It quits when no project is given, then loads a
' logo and docking setting from the project's settings. pconfig supplies the settings path and
' needs projeto set first, because the path is built from it.
Imports System.Windows.Forms
Imports System.Security.AccessControl
Imports System.IO
Public NotInheritable Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim PARAMETROS, CONFIG, _imagepadrao, imagemfile, logo1, icone_default As String
        Dim posicao As Integer
        Try


            Dim ps() As Process
            Dim p As Process
            Dim j As Integer
            Try
                ' Each match is killed and awaited; any failure is swallowed so the splash still
                ' loads.
                ps = Process.GetProcessesByName("quavino")
                For j = 0 To ps.Length - 1
                    p = ps(j)
                    p.Kill()
                    p.WaitForExit()
                Next j
            Catch ex As Exception

            End Try


            Dim arrayparametros As Object
            ' For the command line "edit/demo" the array is {"edit", "demo"}, so modo becomes edit
            ' and projeto becomes demo. With no slash, projeto keeps its prior value.
            arrayparametros = Split(Command(), "/")

            If UBound(arrayparametros) >= 1 And Command() <> "" Then
                projeto = Trim(arrayparametros(1))
            End If

            If Command() <> "" Then
                modo = arrayparametros(0)
            End If

            ' End stops the application at once.
            If projeto = String.Empty Then
                MessageBox.Show("Projeto não especificado nos parâmetros de inicialização do software, saindo.")
                End
            End If

            CONFIG = pconfig(projeto)

            logo1 = Trim(INIRead(CONFIG, projeto, "logo1", "", False, False))

            posicao = 1

            icone_default = "images\"
            PARAMETROS = Application.StartupPath & "\configs\config1.ini"

            _imagepadrao = INIRead(PARAMETROS, "Section", "imagem_padrao", "", False, False)

            icone_default = "images\"

            imagemfile = "images\"

            ' Tries three paths in order: the configured logo under images, then
            ' logotipo_icone.png in the project folder, then images\logotipo_icone.png. An empty
            ' logo1 points the first path at the images folder itself, which File.Exists rejects.
            ' If no file is found, the picture box is left unchanged.
            If File.Exists(pastaprojeto & "\" & imagemfile & logo1) = True Then
                PictureBox.Load(pastaprojeto & "\" & imagemfile & logo1)
            Else
                If File.Exists(pastaprojeto & "\" & projeto & "\" & "logotipo_icone.png") = True Then
                    PictureBox.Load(pastaprojeto & "\" & projeto & "\" & "logotipo_icone.png")
                Else
                    If File.Exists(pastaprojeto & "\" & imagemfile & "logotipo_icone.png") = True Then
                        PictureBox.Load(pastaprojeto & "\" & imagemfile & "logotipo_icone.png")
                    End If
                End If
            End If

            ' Only the exact value fill docks the image.
            If INIRead(CONFIG, projeto, "imagedock", "", False, False) = "fill" Then
                Me.PictureBox.Dock = DockStyle.Fill
            End If

            If form1.idiomas = "EN" And projeto = "demonstracao" Then
                Label.Visible = False
            End If

            If INIRead(CONFIG, projeto, "imagedock", "", False, False) = "fill" Then
                Me.PictureBox.Dock = DockStyle.Fill
            End If
            Me.PictureBox.Refresh()
            Me.Refresh()

        Catch ex As Exception
            ' Errors are shown, not rethrown, so the splash still opens.
            MsgBox("Erro splash posição: " & Trim(posicao) & " " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns pastaprojeto\Configs\config_&lt;name&gt;.ini when that file exists. Otherwise it
    ''' returns pastaprojeto\config_&lt;name&gt;.ini without checking that this file exists.
    ''' </summary>
    Public Function pconfig(ByVal nomeProjeto As String) As String

        Dim retorno As String
        If File.Exists(pastaprojeto & "\Configs\" & "config_" & nomeProjeto & ".ini") = False Then
            retorno = pastaprojeto & "\" & "config_" & nomeProjeto & ".ini"
        Else
            retorno = pastaprojeto & "\Configs\" & "config_" & nomeProjeto & ".ini"
        End If

        Return retorno
    End Function


End Class
