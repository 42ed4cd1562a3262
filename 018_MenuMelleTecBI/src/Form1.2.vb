' Startup and shutdown logic for the main menu form. Load reads command-line switches and INI
' settings, picks a user-database connection and checks the last-access and expiry dates. It then
' resolves the login mode and shows or hides menus to match, applies the background colour and
' hands off to carrega_sql and load_images. Closing the form brings the splash form back.
Imports INI
Imports System.Data.OleDb
Imports System.IO
Imports DevExpress.XtraBars
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Shows the splash form again once this form has closed.
        splash.Show()
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim comando As String
        Dim sentencas, senteca As Object
        Dim tipo As String
        Try
            ' Switches are separated by "/" and read as key=value, so
            ' "/pastaprojeto=C:\p/grupo=Vendas" sets pastaprojeto to "C:\p" and grupo to "Vendas".
            sentencas = Split(Microsoft.VisualBasic.Command(), "/")
            tipo = ""
            For linha = 0 To UBound(sentencas)
                If InStr(LCase(sentencas(linha)), "pastaprojeto=") > 0 Then
                    senteca = Split(sentencas(linha), "=")
                    pastaprojeto = senteca(1)
                End If
                If InStr(LCase(sentencas(linha)), "grupo=") > 0 Then
                    senteca = Split(sentencas(linha), "=")
                    grupo = senteca(1)
                End If
            Next
            MyBase.WindowState = FormWindowState.Maximized
            sPath = pastaprojeto & "\configs\" & projeto & "_config.ini"
            sPath1 = pastaprojeto & "\configs\config1.ini"
            tipo = ""
            sqlu = INIRead(sPath1, "section", "sqlu", "user")
            ' Any "path" text in the stored connection string is replaced with the project folder.
            xstring = INIRead(sPath, projeto, "stringODBC", "").Replace("path", pastaprojeto)
            Dim pathu As String
            pathu = pastaprojeto & "\user.mdb"
            ' The connection is chosen in order: conexaou from config1.ini, then the project's
            ' stringODBC, then a Jet connection to user.mdb in the project folder.
            conexaou = INIRead(sPath1, "section", "conexaou", "")
            If Trim(conexaou) = "" Then
                conexaou = xstring
            End If
            If Trim(conexaou) = "" Then conexaou = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=PLACEHOLDER_PASSWORD;Data Source=" & pathu
            comando = INIRead(sPath, projeto, "chamada", "")
            If comando = "" Then comando = True
            Text = INIRead(sPath, projeto, "caption", "")
            Dim queryform As String
            queryform = INIRead(sPath, projeto, "query_combo", "")
            Icon = fico()
            ' With no project name the program shows a message and ends.
            If projeto = "" Then
                MsgBox("Projeto não existente, você deve criar um primeiro, acessando pelo projeto padrão vendas_demo!", MsgBoxStyle.Critical) : End
            End If
            If master = True Then
                ProjetoToolStripMenuItem.Visible = False
            End If
            ' Any exception here is swallowed, so a missing or unparsable date file skips these
            ' checks without stopping startup.
            Try
                Dim ultimo, nova_data As String
                Dim file_name As String
                file_name = pastaprojeto & "\wclst.dll"
                ultimo = Now
                nova_data = "30/03/2016"
                If IO.File.Exists(file_name) Then
                    Dim objReader As System.IO.StreamReader = System.IO.File.OpenText(file_name)
                    ultimo = objReader.ReadLine()
                    objReader.Close()
                End If
                ' The first line of the file is read as the last access time; a clock set earlier
                ' than it ends the program.
                If Now < ultimo Then MsgBox("Data não pode ser inferior ao último acesso!", 16) : End
                file_name = pastaprojeto & "\configs\config1.ini"
                ' The expiry cut-off applies only when config1.ini has tipo = "dt".
                If Now > nova_data And INIRead(file_name, "section", "tipo", "") = "dt" Then
                    MsgBox("Cópia expirada, contate o distribuidor!", 16)
                    End
                End If
            Catch ex As Exception
            End Try
            xuser = "demobi"
            ' With no arguments at all, the project falls back to "menubi" in development mode.
            If Trim(Microsoft.VisualBasic.Command()) = "" Then
                projeto = "menubi"
                modo = "desenv"
            Else
                If InStr(LCase(Microsoft.VisualBasic.Command()), "versao=") > 0 Then
                    Dim xdev As Integer
                    xdev = InStr(LCase(Microsoft.VisualBasic.Command()), "versao=")
                    If xdev > 0 Then
                        ' Reads the three characters after "versao=" (7 characters), so
                        ' "versao=32" sets versao32.
                        If Trim(Mid(Microsoft.VisualBasic.Command(), xdev + 7, 3)) = "32" Then versao32 = True
                    End If

                End If
            End If
            ' A missing nologin key defaults to "True", so login is checked only when the key
            ' holds another value.
            If Trim(INIRead(sPath, projeto, "nologin", "True")) <> "True" Then
                Dim rsl As Object
                ' The user name comes from the splash form; single quotes are doubled, so O'Neil
                ' becomes O''Neil in the query.
                rsl = odatareader1("Select * from " & sqlu & " where usuario='" & Replace(splash.TextBox1.Text, "'", "''") & "'", conexaou, 0)
                If rsl.Read Then
                    xadm = null(rsl("potimizacao"))
                    xger = null(rsl("cadusuarios"))
                    perfildesenv = null(rsl("somenteorca"))
                End If
                ' Only an "S" in the potimizacao column gives development mode; if no row matched,
                ' xadm keeps whatever value it held before.
                If Trim(xadm) <> "S" Then
                    modo = "cliente"
                Else
                    modo = "desenv"
                End If
            Else
                If Trim(modo) = "" Then modo = "desenv"
            End If
            If modo <> "desenv" Then
                ProjetoToolStripMenuItem.Visible = False
                If perfildesenv <> "S" Then
                    DesenvolvimentoToolStripMenuItem.Visible = False
                End If
            Else
                ManualToolStripMenuItem.Visible = True
            End If
            ' The cadusuarios flag runs after the mode checks and overrides them for these three
            ' menus.
            If xger = "S" Then
                ProjetoToolStripMenuItem.Visible = False
                DesenvolvimentoToolStripMenuItem.Visible = True
                JanelaToolStripMenuItem1.Visible = False
            End If
            ' Rebuilt because projeto may have been set after the first path was formed.
            sPath = pastaprojeto & "\configs\" & projeto & "_config.ini"
            Dim corprincipal As String
            corprincipal = INIRead(sPath, projeto, "corprincipal", "")
            If Trim(corprincipal) <> "" Then
                ' A colour name is tried first; the hex form is used only when FromName throws.
                Try
                    BackColor = System.Drawing.Color.FromName(corprincipal)
                Catch ex1 As Exception
                    BackColor = ColorTranslator.FromHtml("#" & corprincipal)
                End Try
            End If
            carrega_sql()
        Catch ex As Exception
            ' Errors are reported but not rethrown, so images and the group still load.
            MsgBox("form_principal: " & ex.ToString)
        End Try

        load_images()
        igrupo.Text = INIRead(sPath, projeto, "grupopadrao", "")
        If Trim(igrupo.Text) = "" Then igrupo.Text = "Todos"
        If grupo <> "" Then
            igrupo.Text = grupo
        End If
        If free Then
            JanelaToolStripMenuItem1.Visible = False
            ProjetoToolStripMenuItem.Text = "Editar Menu"
        End If
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Turns DBNull, or any value that fails conversion to String, into "".
    ''' </summary>
    Public Function null(ByVal txt) As String
        Dim texto As String
        Try
            texto = txt
            If IsDBNull(txt) Then texto = ""
        Catch ex As Exception
            texto = ""
        End Try
        Return texto
    End Function
    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        End
    End Sub
    Public Sub carrega_sql()
        MenuStrip1.Visible = True
        ' Makes the menu visible, then calls layouts with 0.
        layouts(0)
    End Sub
    Private Sub CNupp_Mousemove(sender As Object, e As MouseEventArgs)
        ' Stores the control under the mouse in rightcontrol.
        rightcontrol = sender
    End Sub
End Class
