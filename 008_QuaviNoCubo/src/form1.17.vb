' Copies the open project to a folder the user picks, in design mode only, and handles several
' form menu and click actions. The copy lands in a timestamped folder and gathers the project
' tree, its config and ppoint ini files, both logos, the Datasources and TXTs folders, and the
' .cub files named in each tab page's layout. The remaining handlers pick colors and a logo image,
' save them to ini files through INIRead and INIWrite, and reuse the shared vpath, spath, projeto
' and rightcontrol fields.
Imports System.IO

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called with n = 1 or 5, it skips the yes/no prompt. With n = 5 it also reads the project ini
    ''' from the project root instead of Configs, and copies every config_*, ftp_* and *_gadgets.ini
    ''' file straight into the chosen folder, outside the timestamped one.
    ''' </summary>
    Public Sub backup(Optional n As Integer = 0)
        If modo = "desenv" Then
            Dim resultadobackup As Integer = -1
            If n = 1 Or n = 5 Then
            Else
                resultadobackup = MessageBox.Show(Form.ActiveForm, acha_idioma("Deseja fazer uma cópia/exportar seu projeto?", Nothing, 0), projeto, MessageBoxButtons.YesNo)
            End If
            ' A cancelled folder dialog leaves caminho empty, so the Trim test below ends the
            ' method without copying or showing a message.
            If n = 1 Or n = 5 Or resultadobackup = DialogResult.Yes Then
                Dim fld As New FolderBrowserDialog With {.Description = acha_idioma("Selecione um caminho para salvar sua cópia ou exportar:", Nothing, 0), .SelectedPath = pastaprojeto & "\temp"} ' Windows read ".\temp" after the folder as its temp; Linux, a sibling "<folder>."
                Dim caminho As String = ""
                If fld.ShowDialog() = DialogResult.OK Then caminho = fld.SelectedPath
                Dim diretorio = ""
                If n <> 5 Then
                    diretorio = "Configs\"
                End If
                If Trim(caminho) <> "" Then
                    ' Now is turned into text in the current culture's format, and each slash,
                    ' colon and space becomes an underscore so the result can be used as a folder
                    ' name.
                    Dim datahora As String = Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_")
                    ' Everything else runs only when this first copy of the project folder
                    ' succeeds. If it fails, only the error message is shown.
                    If CopyDirectory(pastaprojeto & "\" & projeto, caminho.ToString & "\" & projeto & "_" & datahora & "\" & projeto, False, False) Then
                        System.IO.Directory.CreateDirectory(caminho.ToString & "\" & projeto & "_" & datahora & "\" & "configs")
                        System.IO.Directory.CreateDirectory(caminho.ToString & "\" & projeto & "_" & datahora & "\" & "images")
                        FileCopy(pastaprojeto & "\" & diretorio & "config_" & projeto & ".ini", caminho & "\" & projeto & "_" & datahora & "\" & "configs\config_" & projeto & ".ini")
                        If n = 5 Then
                            Dim files = From f In New DirectoryInfo(pastaprojeto).EnumerateFiles("config_*.ini") Select f
                            For Each configFile In files
                                FileCopy(configFile.FullName, caminho & "\" & configFile.Name)
                            Next
                            Dim filesFTP = From f In New DirectoryInfo(pastaprojeto).EnumerateFiles("ftp_*.ini") Select f
                            For Each fileFTP In filesFTP
                                FileCopy(fileFTP.FullName, caminho & "\" & fileFTP.Name)
                            Next
                            Dim filesgadgets = From f In New DirectoryInfo(pastaprojeto).EnumerateFiles("*_gadgets.ini") Select f
                            For Each filegadgets In filesgadgets
                                FileCopy(filegadgets.FullName, caminho & "\" & filegadgets.Name)
                            Next
                        End If
                        If File.Exists(pastaprojeto & "\" & "ppoint_" & projeto & ".ini") Then
                            FileCopy(pastaprojeto & "\" & "ppoint_" & projeto & ".ini", caminho & "\" & projeto & "_" & datahora & "\" & "ppoint_" & projeto & "_.ini")
                        End If

                        ' A logo value may be a full path or a name under the images folder. Each
                        ' form is tried, so a full path is copied to the backup root and a bare
                        ' name is copied to backup\images.
                        Dim logo2 = INIRead(spath, projeto, "logo2", "", False, False)
                        If File.Exists(logo2) Then FileCopy(logo2, caminho & "\" & projeto & "_" & datahora & "\" & extrai_path(logo2))
                        If File.Exists(pastaprojeto & "\images\" & logo2) Then FileCopy(pastaprojeto & "\images\" & logo2, caminho & "\" & projeto & "_" & datahora & "\images\" & extrai_path(logo2))

                        Dim logo1 = INIRead(spath, projeto, "logo1", "", False, False)
                        If File.Exists(logo1) Then FileCopy(logo1, caminho & "\" & projeto & "_" & datahora & "\" & extrai_path(logo1))
                        If File.Exists(pastaprojeto & "\images\" & logo1) Then FileCopy(pastaprojeto & "\images\" & logo1, caminho & "\" & projeto & "_" & datahora & "\images\" & extrai_path(logo1))

                        If Directory.Exists(pastaprojeto & "\Datasources\" & projeto) Then CopyDirectory(pastaprojeto & "\Datasources\" & projeto, caminho.ToString & "\" & projeto & "_" & datahora & "\Datasources\" & projeto, False, False)
                        If Directory.Exists(pastaprojeto & "\TXTs\" & projeto) Then CopyDirectory(pastaprojeto & "\TXTs\" & projeto, caminho.ToString & "\" & projeto & "_" & datahora & "\TXTs\" & projeto, False, False)

                        If Directory.Exists(pastaprojeto & "\BI") Then
                            ' Tab pages are numbered from 0 and the loop includes tabpages itself,
                            ' so tabpages + 1 layout folders are read. Each folder is checked for
                            ' sections bi_1 to bi_5.
                            Dim tabpages As Integer = INIRead(spath, projeto, "tabpages")
                            Dim i As Integer = 0
                            Do While i <= tabpages
                                ' vpath is a shared field and is left pointing at the last Tabpage
                                ' layout.ini. The color handlers below read and write whatever
                                ' vpath holds.
                                vpath = pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(i) & "\layout.ini"
                                Dim pbi As Integer = 1
                                Do While pbi <= 5
                                    Dim pbinome = INIRead(vpath, "bi_" & Trim(pbi), "nomeinterno", "", False, False)
                                    If Trim(pbinome) <> "" Then
                                        Dim pbicaminho As String = caminhocubo & "\" & pbinome & "\" & pbinome & ".cub"
                                        If File.Exists(pbicaminho) Then
                                            If Not Directory.Exists(caminho & "\" & projeto & "_" & datahora & "\" & caminhocubo & "\" & pbinome) Then Directory.CreateDirectory(caminho & "\" & projeto & "_" & datahora & "\" & caminhocubo & "\" & pbinome)
                                            ' The cube keeps its caminhocubo\name\name.cub layout
                                            ' inside the backup, and an existing copy is
                                            ' overwritten.
                                            File.Copy(pbicaminho, caminho & "\" & projeto & "_" & datahora & "\" & caminhocubo & "\" & pbinome & "\" & pbinome & ".cub", True)
                                        End If
                                    End If
                                    pbi += 1
                                Loop
                                i = i + 1
                            Loop
                        End If
                        MessageBox.Show(Form.ActiveForm, acha_idioma("Cópia exportada com sucesso em: ", Nothing, 0) & caminho & "\" & projeto & "_" & datahora)
                    Else
                        MessageBox.Show(Form.ActiveForm, acha_idioma("Erro ao realizar a cópia!", Nothing, 0))
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash, scanning from the end. "C:\img\logo.png" gives
    ''' "logo.png", and text with no backslash is returned unchanged.
    ''' </summary>
    Function extrai_path(ByVal txt As String) As String
        extrai_path = txt
        For x As Integer = Len(txt) To 1 Step -1
            If Mid(txt, x, 1) = "\" Then
                extrai_path = Mid(txt, x + 1)
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Removing before adding means repeated calls leave one subscription per event instead of
    ''' stacking duplicate handlers. Removing a handler that was never added does nothing.
    ''' </summary>
    Private Sub AddCommonHandlers(control As Control)
        RemoveHandler control.MouseDown, AddressOf Control_MouseDown
        RemoveHandler control.MouseMove, AddressOf Control_MouseMove
        RemoveHandler control.MouseUp, AddressOf Control_MouseUp
        AddHandler control.MouseDown, AddressOf Control_MouseDown
        AddHandler control.MouseMove, AddressOf Control_MouseMove
        AddHandler control.MouseUp, AddressOf Control_MouseUp
    End Sub

    Private Sub PlanilhasComBancoDeDadosToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim proc As New System.Diagnostics.Process
        ' Opens the configured Planilhadados address if there is one, and otherwise a fixed web
        ' page. Process.Start hands the name to the shell.
        Dim endereco = INIRead(spath, projeto, "Planilhadados", "", False, False)
        If Trim(endereco) <> "" Then
            proc.StartInfo.FileName = endereco
        Else
            proc.StartInfo.FileName = "www.vendor.example/Quavino/Planilhadados/Planilhadados.html "
        End If
        proc.Start()
    End Sub

    ''' <summary>
    ''' When this menu closes, the tab page gets back its own context menu, with its text passed
    ''' through idioma first.
    ''' </summary>
    Private Sub ContextMenuStrip2_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs)
        idioma(ContextMenuStrip5_tabp, gtela)
        tabp.ContextMenuStrip = ContextMenuStrip5_tabp
    End Sub

    Private Sub AlterarCorDeFundoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlterarCorDeFundoToolStripMenuItem.Click
        ' Acts on the control that was right-clicked, which is stored in Nupp. The color is keyed
        ' by that control's name in the layout file at vpath.
        Nupp = rightcontrol
        Dim backcolor = INIRead(vpath, Nupp.Name, "backcolor", "", False, False)
        If backcolor <> "" Then
            Try
                ' The saved text comes from Color.Name. That is a name for known colors and ARGB
                ' hex otherwise, so it is read as "#" plus hex first and then as a color name. If
                ' both attempts fail, the dialog keeps its previous color.
                ColorDialog1.Color = ColorTranslator.FromHtml("#" & backcolor)
            Catch ex As Exception
                Try
                    ColorDialog1.Color = Drawing.Color.FromName(backcolor)
                Catch ex2 As Exception
                End Try
            End Try
        End If
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Nupp.BackColor = ColorDialog1.Color
            INIWrite(vpath, Nupp.Name, "backcolor", ColorDialog1.Color.Name, False)
        End If

    End Sub

    Private Sub AlterarCorDasLetrasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlterarCorDasLetrasToolStripMenuItem.Click
        ' Same steps as the background color handler, but applied to ForeColor under the forecolor
        ' key.
        Nupp = rightcontrol
        Dim forecolor = INIRead(vpath, Nupp.Name, "forecolor", "", False, False)
        If forecolor <> "" Then
            Try
                ColorDialog1.Color = ColorTranslator.FromHtml("#" & forecolor)
            Catch ex As Exception
                Try
                    ColorDialog1.Color = Drawing.Color.FromName(forecolor)
                Catch ex2 As Exception
                End Try
            End Try
        End If
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Nupp.ForeColor = ColorDialog1.Color
            INIWrite(vpath, Nupp.Name, "forecolor", ColorDialog1.Color.Name, False)
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If modo = "desenv" Then
            Try
                Open1.FileName = "*.bmp; *.jpg; *.png"
                If Open1.ShowDialog() = DialogResult.OK Then
                    Dim arquivo As String = Open1.SafeFileName
                    ' When a file of the same name is already in the project folder, "_1" is
                    ' placed before the first dot, so "logo.png" becomes "logo_1.png" and
                    ' "a.b.png" becomes "a_1.b.png". A second clash overwrites the earlier "_1"
                    ' file.
                    If File.Exists(pastaprojeto & "\" & Open1.SafeFileName) Then
                        Dim p As Integer = InStr(Open1.SafeFileName, ".")
                        If p > 0 Then
                            arquivo = Mid(Open1.SafeFileName, 1, p - 1) & "_1." & Mid(Open1.SafeFileName, p + 1)
                        End If
                    End If
                    ' A failed copy is passed on, and the outer handler shows the message.
                    System.IO.File.Copy(Open1.FileName, pastaprojeto & "\" & arquivo, True)
                    PictureBox1.Load(pastaprojeto & "\" & arquivo)
                    ' The saved logo2 value is the bare file name, which the backup method
                    ' resolves against the project folder.
                    INIWrite(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "logo2", arquivo, False)
                End If
            Catch ex As Exception
                MessageBox.Show(Form.ActiveForm, ex.Message)
            End Try
        End If
    End Sub

    Private Sub ExcluirToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem3.Click
        ' The tab name is lowercased and "tabpage" becomes "tabpages", so "TabPage3" is passed as
        ' "tabpages3". This is the same prefix as the keys written below.
        Form5_abas.excluir(Replace(LCase(tabp.Name), "tabpage", "tabpages"))
    End Sub

    Private Sub CorDeFundoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CorDeFundoToolStripMenuItem.Click
        Try
            ' The empty Catch lets the dialog open with its previous color if tabp cannot be read.
            ColorDialog1.Color = tabp.BackColor
        Catch ex As Exception

        End Try
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            tabp.BackColor = ColorDialog1.Color
            ' The key uses the tab index plus 1, so the first tab, at index 0, is saved as
            ' "tabpages1_backcolor" in the project section at spath.
            INIWrite(spath, projeto, "tabpages" & Trim(TabControl1.SelectedTabPageIndex + 1) & "_backcolor", ColorDialog1.Color.Name, False)
        End If
    End Sub

End Class
