' Builds the main form's menu actions: it creates new dashboard panels, filters the panels on
' screen, styles the logoff item and opens help, video and support resources. Most settings come
' from INI files. sPath holds per-project settings in a section named after projeto, and the
' pastaprojeto folder holds the configs, images, TXTs and ajuda subfolders. novopanel writes a
' panelN section, shows Form3_panels to edit it, then calls layouts(1) and saves the widget view
' layout. load_images relies on FontFromString, which reads back fonts stored as Base64 by
' FontToString.
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Data.Odbc
Imports System.Net.Mail
Imports System.Linq
Imports Ionic.Zip
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an untyped reader chosen by INI flags and connection string. With sqlclient=True and
    ''' "Server=x;Database=y" it returns a SqlDataReader. Any "provider" in the string, or
    ''' oledb=True, takes the OleDb path. Otherwise the mysql, postgre, firebird and oracle flags
    ''' are checked in that order, and ODBC is the fallback. Each branch converts commandx
    ''' late-bound to its expected type, so a command of another type fails there with a cast error.
    ''' </summary>
    Public Function odatareader(ByVal commandx)
        'BLINDAGEM CONTRA CONECTNOES GENÉRICAS, SQLCLIENT FLAG
        Dim semsqlclient = (Not INIRead(sPath, projeto, "sqlclient", "") = "True")
        '1o. teste, classe
        If semsqlclient Or InStr(LCase(commandx.connection.connectionstring), "driver") > 0 Or InStr(LCase(commandx.connection.connectionstring), "provider") > 0 Then
            '2o. teste, configuracao
            Dim oledbclient = (INIRead(sPath, projeto, "oledb", "") = "True")
            ' A "provider" keyword means an OLE DB connection string, so this branch wins over
            ' every other client flag.
            If oledbclient Or InStr(LCase(commandx.connection.connectionstring), "provider") > 0 Then
                Dim command As OleDb.OleDbCommand = commandx
                Return command.ExecuteReader
            End If

            If (INIRead(sPath, projeto, "mysqlclient", "") = "True") Then
                Dim odatareadr As Devart.Data.Universal.UniDataReader = commandx.executereader
                Return odatareadr
            End If

            If (INIRead(sPath, projeto, "postgreclient", "") = "True") Then
                Dim odatareadr As Devart.Data.Universal.UniDataReader = commandx.executereader
                Return odatareadr
            End If

            If (INIRead(sPath, projeto, "firebirdclient", "") = "True") Then
                Dim odatareadr As Devart.Data.Universal.UniDataReader = commandx.executereader
                Return odatareadr
            End If

            If (INIRead(sPath, projeto, "oracleclient", "") = "True") Then
                Dim odatareadr As Devart.Data.Universal.UniDataReader = commandx.executereader
                Return odatareadr
            End If

            ' No specific client flag was set, so a generic driver connection is read through
            ' ODBC.
            Dim odatareadr1 As Odbc.OdbcDataReader = commandx.ExecuteReader
            Return odatareadr1
        Else
            Dim odatareadr As SqlClient.SqlDataReader = commandx.ExecuteReader
            Return odatareadr
        End If

    End Function

    ''' <summary>
    ''' Path of the per-project INI, for example pastaprojeto\configs\config_vendas.ini when projeto
    ''' is "vendas".
    ''' </summary>
    Function pconfig() As String
        pconfig = pastaprojeto + "\configs\config_" & projeto & ".ini"
    End Function

    ''' <summary>
    ''' Starts the interactive flow with no presets, so both the name and the title are asked for,
    ''' and then clears rightcontrol.
    ''' </summary>
    Private Sub JanelaToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles JanelaToolStripMenuItem1.Click
        novopanel()
        rightcontrol = Nothing
    End Sub

    ''' <summary>
    ''' Each argument left empty is asked for with an InputBox. If the name or title ends up blank,
    ''' the method returns before anything is written.
    ''' </summary>
    Sub novopanel(Optional titulo As String = "", Optional nmodulo As String = "", Optional produto As String = "")
        Dim config As String = pastaprojeto + "\configs\config1.ini"
        ' The default image file name comes from config1.ini and falls back to logonovo.bmp; the
        ' stored path is rooted at the application folder, not at pastaprojeto.
        Dim imagem_padrao = INIRead(config, "Section", "imagem_padrao", "logonovo.bmp")
        Dim imagem As String = Application.StartupPath + "\images\" + imagem_padrao
        Dim modulo As String = ""

        If nmodulo = "" Then
            modulo = InputBox("Projeto: (nome interno)")
        Else
            modulo = nmodulo
        End If

        If Trim(modulo) = "" Then Exit Sub

        ' Allows only ASCII letters, digits, "_" and "-". For example "vendas_2" passes, while
        ' "vendas 2" stops at the space and shows the warning.
        For i = 1 To Len(modulo)
            If (Asc(Mid(modulo, i, 1)) >= 97 And Asc(Mid(modulo, i, 1)) <= 122) Or (Asc(Mid(modulo, i, 1)) >= 65 And Asc(Mid(modulo, i, 1)) <= 90) Or Mid(modulo, i, 1) = "_" Or Mid(modulo, i, 1) = "-" Or (Asc(Mid(modulo, i, 1)) >= 48 And Asc(Mid(modulo, i, 1)) <= 57) Then
            Else
                MessageBox.Show(ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        Dim param1 As String
        Dim sSQL As String
        Dim cc As Integer
        ' Scans the sections panel0 to panel200 for the same modulo value, so a name used beyond
        ' panel200 is not detected as a duplicate.
        For cc = 0 To 200
            param1 = INIRead(sPath, "panel" & Trim(cc), "modulo", "")
            If Trim(param1) = Trim(modulo) Then
                MsgBox("Nome de projeto já existente!")
                Exit Sub
            End If
        Next
        Dim novotitulo As String = ""

        ' The new section follows the highest panel number in ultimo. With ultimo = 7 the section
        ' is "panel8".
        Dim npanel As String = "panel" & Trim(ultimo + 1)
        If titulo = "" Then
            novotitulo = InputBox("Titulo: (nome visível, amigável, em tela) ")
        Else
            novotitulo = titulo
        End If
        If Trim(novotitulo) = "" Then Exit Sub

        'grava ini .. 
        INIWrite(sPath, npanel, "image", Application.StartupPath + "\images\" + imagem_padrao, False)
        INIWrite(sPath, npanel, "titulo", novotitulo, False)
        If Trim(produto) <> "" Then
            INIWrite(sPath, npanel, "produto", produto, False)
        End If
        INIWrite(sPath, npanel, "modulo", modulo, False)
        'master
        If master = True Then
            ' In master mode the project is also registered in the projetos table under the login
            ' name, with its quotes doubled.
            sSQL = "Insert into projetos (usuario, nomeprojeto) values ('" & Replace(splash.TextBox1.Text, "'", "''") & "','" & modulo & "')"
            ExecutaSQLScalar(sSQL, menuu)
        End If

        'apresenta panel
        Form3_panels.Label3.Text = npanel
        ' Form3_panels reads the section name from Label3 and opens modally, so the layout refresh
        ' below runs only after the user closes it.
        Form3_panels.TextBox2.Enabled = False
        Form3_panels.ShowDialog()

        ' The panel set is reloaded and the view layout saved to TXTs\<projeto>.menu, so the new
        ' panel keeps its place on the next load.
        layouts(1)

        Dim arq As String
        arq = pastaprojeto + "\TXTs\" & projeto & ".menu"
        view.SaveLayoutToXml(arq)
    End Sub

    Private Sub NovaToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Form2_modulos.Show()
    End Sub

    ''' <summary>
    ''' Styles the logoff menu item from INI keys. One outer Try swallows every error, so if the
    ''' image file is missing, the font and color steps after it are skipped silently.
    ''' </summary>
    Sub load_images()
        Try
            'pastas do projeto e padrao ..
            If Not Directory.Exists(pastaprojeto + "\images") Then
                Directory.CreateDirectory(pastaprojeto + "\images")
            End If

            Dim imag = INIRead(sPath, projeto, "imlogoff_menu", "")

            If Not Trim(imag) = "" Then
                Me.LogoffToolStripMenuItem.Image = Image.FromFile(pastaprojeto + "\images\" + imag)
            End If

            Dim fonte As String
            Dim cor As String
            fonte = Trim(INIRead(sPath, projeto, "LOGOFF_fonte", ""))
            If Not fonte = "" Then
                Me.LogoffToolStripMenuItem.Font = FontFromString(fonte)
            End If

            cor = Trim(INIRead(sPath, projeto, "LOGOFF_cor", ""))
            If Not cor = "" Then
                Try
                    ' The color is first read as hex without "#" (for example "FF0000"). If that
                    ' fails, it is read as a color name such as "Red".
                    Me.LogoffToolStripMenuItem.ForeColor = System.Drawing.ColorTranslator.FromHtml("#" + cor)

                Catch ex As Exception
                    Try
                        Me.LogoffToolStripMenuItem.ForeColor = Color.FromName(cor)
                    Catch ex1 As Exception

                    End Try
                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Serializes the whole Font object with BinaryFormatter and returns Base64, which is the
    ''' format LOGOFF_fonte must hold for FontFromString.
    ''' </summary>
    Public Shared Function FontToString(ByVal font As Font) As String
        Using stream = New MemoryStream()
            Dim formatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            formatter.Serialize(stream, font)
            Return Convert.ToBase64String(stream.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' Returns Nothing for a blank string and for any failure, including bad Base64 or a type
    ''' rejected by FontBinder, because the Catch is empty.
    ''' </summary>
    Public Shared Function FontFromString(ByVal str As String) As Font
        Try
            If Not Trim(str) = "" Then
                Using stream = New MemoryStream(Convert.FromBase64String(str))
                    Dim formatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    formatter.Binder = New FontBinder()
                    Return CType(formatter.Deserialize(stream), Font)
                End Using
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Limits deserialization to Font, FontStyle and GraphicsUnit. Those are resolved with the
    ''' assembly name from the stream, and any other type name throws, which FontFromString turns
    ''' into Nothing.
    ''' </summary>
    Private Class FontBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = "System.Drawing.Font" Or typeName = "System.Drawing.FontStyle" Or typeName = "System.Drawing.GraphicsUnit" Then
                Return Type.GetType(typeName & ", " & assemblyName)
            End If
            Throw New System.Runtime.Serialization.SerializationException("Tipo não permitido: " & typeName)
        End Function
    End Class

    Private Sub DockManager1_StartDocking(ByVal sender As Object, ByVal e As DockPanelCancelEventArgs) Handles DockManager1.StartDocking
    End Sub

    Private Sub igrupo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles igrupo.SelectedIndexChanged
        ' emcarga is checked so that selection changes made while the form loads don't trigger a
        ' layout rebuild.
        If emcarga = False Then
            layouts(1)
        End If
    End Sub

    Private Sub ManualToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ManualToolStripMenuItem1.Click
        Dim p As New Process()
        p.StartInfo.FileName = "https://suporte.example/753737-Artigos"
        p.Start()

    End Sub

    Private Sub ManualWebToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ManualWebToolStripMenuItem.Click
        ' Opens the web manual only when modo is "desenv"; in other modes the click does nothing.
        If modo = "desenv" Then
            Dim p As New Process()
            p.StartInfo.WorkingDirectory = pastaprojeto + "\ajuda"
            p.StartInfo.FileName = "http://nuvem.example:88/Web/default.aspx#pageid=manual-web"
            p.Start()
        End If
    End Sub

    Private Sub TutoriaisToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TutoriaisToolStripMenuItem1.Click
        Dim p As New Process()
        p.StartInfo.FileName = "https://videos.example/playlist?list=tutoriais"
        p.Start()
    End Sub

    Private Sub DicasToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DicasToolStripMenuItem1.Click
        Dim p As New Process()
        p.StartInfo.FileName = "https://videos.example/playlist?list=dicas"
        p.Start()
    End Sub

    Private Sub XToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles XToolStripMenuItem.Click
        Dim p As New Process()
        p.StartInfo.FileName = "https://suporte.example/753737-Artigos"
        p.Start()
    End Sub

    Private Sub UsandoOBIToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UsandoOBIToolStripMenuItem.Click
        Dim p As New Process()
        p.StartInfo.FileName = "https://videos.example/watch?v=usando-o-bi&list=usando-o-bi"
        p.Start()
    End Sub

    Private Sub UsandoPlanilhasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim p As New Process()
        Dim link As String
        ' The PlanilhaQuavino INI key, when set, replaces the default page address.
        link = INIRead(sPath, projeto, "PlanilhaQuavino", "")
        If Not Trim(link) = "" Then
            p.StartInfo.FileName = link
        Else
            p.StartInfo.FileName = "www.vendor.example/Quavino/PlanilhaQuavino/PlanilhaQuavino.html "
        End If
        p.Start()
    End Sub

    Private Sub ConfigurandoOProjetoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        video("projeto")
    End Sub

    Private Sub PlanilhasComBancoDeDadosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim p As New Process()
        Dim link As String
        ' Same pattern as the spreadsheet tutorial: the Planilhadados key overrides the default
        ' address.
        link = INIRead(sPath, projeto, "Planilhadados", "")
        If Not Trim(link) = "" Then
            p.StartInfo.FileName = link
        Else
            p.StartInfo.FileName = "www.vendor.example/Quavino/Planilhadados/Planilhadados.html "
        End If
        p.Start()
    End Sub

    ''' <summary>
    ''' Looks up a video link by key in Configs\Videos.ini under section Videos. The key is the
    ''' lowercased text after the first colon, so "menu:Grafico" gives "grafico". With no colon
    ''' InStr returns 0, and the whole text is used. An empty or invalid link makes Process.Start
    ''' throw, and the error message is shown to the user.
    ''' </summary>
    Sub video(ByVal txt As String)
        Try
            txt = LCase(txt)
            Dim posi As Integer
            posi = InStr(txt, ":")

            Dim p As New Process()
            Dim link As String
            link = INIRead(pastaprojeto + "\Configs\Videos.ini", "Videos", Trim(Mid(txt, posi + 1)), "")
            p.StartInfo.FileName = link
            p.Start()
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub GraficoToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        video("grafico")
    End Sub

    Private Sub PlanilhaToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        video("planilha")
    End Sub

    Private Sub BIToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        video("BI")
    End Sub

    ''' <summary>
    ''' Filters the panels live by case-insensitive substring on caption or ControlName. Typing
    ''' "ven" hides every document without "ven" in either field, and clearing the box shows all
    ''' panels again.
    ''' </summary>
    Private Sub ToolStripTextBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripTextBox1.TextChanged
        If Not ToolStripTextBox1.Text = "" Then

            For Each doc As Document In view.Documents
                If InStr(LCase(doc.Caption), LCase(ToolStripTextBox1.Text)) > 0 Or InStr(LCase(doc.ControlName), LCase(ToolStripTextBox1.Text)) > 0 Then
                    doc.Control.Visible = True
                Else
                    doc.Control.Visible = False
                End If

            Next
        Else
            For Each doc As Document In view.Documents
                doc.Control.Visible = True
            Next
        End If
    End Sub

    Private Sub ExportarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportarToolStripMenuItem.Click
        form_exportar.ShowDialog()
    End Sub

    Private Sub SuporteRemotoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SuporteRemotoToolStripMenuItem.Click
        ' Runs the remote-access tool from the ajuda folder. If it isn't there, the user can open
        ' its download instead and must save it into ajuda and choose the option again.
        Dim pathx As String = pastaprojeto + "\ajuda\AcessoRemoto_FenraVel.exe"
        If Not IO.File.Exists(pathx) Then
            If MsgBox("Deseja fazer download de AcessoRemoto FenraVel?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                MsgBox("Salve o arquivo na pasta AJUDA do sistema BI" + ControlChars.Cr + "Após fazer o download, execute novamente a opção Acesso Remoto no menu ajuda!", MsgBoxStyle.Information)
                Process.Start("http://www.vendor.example/diversos/AcessoRemoto_FenraVel.exe")
            End If
        Else
            Process.Start(pathx)
        End If

    End Sub

    Private Sub TutoriaisEmVídeoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TutoriaisEmVídeoToolStripMenuItem.Click
        Dim p As New Process()
        p.StartInfo.FileName = "https://www.produto.example/treinamento"
        p.Start()

    End Sub

End Class
