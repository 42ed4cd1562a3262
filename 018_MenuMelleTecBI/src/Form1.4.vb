Imports System.ComponentModel
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.Utils.Menu
Imports Devart.Data.Universal

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs SQL against one of several ADO.NET providers and launches menu modules.
    ''' ExecutaSQLScalar, odatareader1, oconexao and ocommand choose the provider the same way, from
    ''' the project's INI flags and from keywords in the connection string. ExecutaSQLDataReader
    ''' builds its connection with oconexao and its command with ocommand, and odatareader1 wraps it
    ''' with error messages. The event handlers open editing dialogs, reapply layouts(1) and save
    ''' the menu layout to pastaprojeto\TXTs\projeto.menu. dock_click starts a module as a local
    ''' executable, a web page or a plain file, using the INI section named after the clicked
    ''' control.
    ''' </summary>
    Function ExecutaSQLScalar(sql As String, constring As String)

        Dim objVal

        ' SqlClient is used only when the sqlclient flag is "True" and the string contains neither
        ' "driver" nor "provider". For example, "Driver={X};Server=s" always takes this outer
        ' branch, whatever the flags are.
        If INIRead(sPath, projeto, "sqlclient", "") <> "True" Or InStr(LCase(constring), "driver") > 0 Or InStr(LCase(constring), "provider") > 0 Then
            ' odbc
            If INIRead(sPath, projeto, "oledb", "") = "True" Or InStr(LCase(constring), "provider") > 0 Then
                'oledb
                Dim cn As New System.Data.OleDb.OleDbConnection(constring)
                Dim cm As New System.Data.OleDb.OleDbCommand(sql, cn)
                ' CommandTimeout is in seconds, so a long aggregate query can run for about 83
                ' minutes before it is cancelled.
                cm.CommandTimeout = 5000
                cn.Open()
                ' Only the execution is guarded. If Open fails, the exception goes to the caller.
                ' After a failed query objVal stays Nothing, which IsDBNull does not treat as
                ' DBNull, so Nothing is returned.
                Try
                    objVal = cm.ExecuteScalar()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                ' A NULL result, such as SUM over no rows, becomes 0, so callers can do arithmetic
                ' on the result without checking for DBNull.
                If IsDBNull(objVal) Then
                    objVal = 0
                End If
                cn.Close()

            Else
                ' With any of the universal-client flags set, this method returns Nothing without
                ' running the query. Only odatareader1 and oconexao build those connections.
                If INIRead(sPath, projeto, "mysqlclient", "") = "True" Then
                    Exit Function
                End If
                If INIRead(sPath, projeto, "oracleclient", "") = "True" Then
                    Exit Function
                End If
                If INIRead(sPath, projeto, "postgreclient", "") = "True" Then
                    Exit Function
                End If
                If INIRead(sPath, projeto, "firebirdclient", "") = "True" Then
                    Exit Function
                End If

                Dim cn As New System.Data.Odbc.OdbcConnection(constring)
                Dim cm As New System.Data.Odbc.OdbcCommand(sql, cn)
                cm.CommandTimeout = 5000
                cn.Open()
                Try
                    objVal = cm.ExecuteScalar()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                If IsDBNull(objVal) Then
                    objVal = 0
                End If
                cn.Close()
            End If
        Else

            Dim cn As New System.Data.SqlClient.SqlConnection(constring)
            Dim cm As New System.Data.SqlClient.SqlCommand(sql, cn)
            cm.CommandTimeout = 5000
            cn.Open()
            Try
                objVal = cm.ExecuteScalar()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            If IsDBNull(objVal) Then
                objVal = 0
            End If
            cn.Close()
        End If

        Return objVal
    End Function

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs)
        ' The context menu opens the editor only when modo is "desenv". In other modes, opening it
        ' has no effect here.
        If modo = "desenv" Then
            editar()
        End If
    End Sub

    Private Sub AtualizarAgoraToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        carrega_sql()
    End Sub

    Private Sub EditarToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim layoutret As String
        ' The sender is expected to be a DevExpress DockPanel. Its Name is passed to the panel
        ' dialog through Label3.
        Dim control As DevExpress.XtraBars.Docking.DockPanel = sender

        Form3_panels.Label3.Text = control.Name
        Form3_panels.ShowDialog()
        ' The layout is reapplied after the dialog closes, so that edits show before the current
        ' layout is saved over the project's .menu file.
        Call layouts(1)

        layoutret = pastaprojeto & "\TXTs\" & projeto & ".menu"

        view.SaveLayoutToXml(layoutret)


        Exit Sub
    End Sub

    Sub double_click(sender As Object, e As EventArgs)
        editar()
    End Sub
    Sub dock_click(sender As Object, e As EventArgs)
        ' Each dock item's Name is also its section name in the INI file. An unnamed sender is
        ' ignored.
        Dim control As String = sender.name
        Dim TITULO As String
        Dim modulo2 As String
        If Trim(control) = "" Then
            Exit Sub
        End If

        TITULO = INIRead(sPath, control, "titulo", "")
        modulo2 = INIRead(sPath, control, "modulo", "")
        Dim param = INIRead(sPath, control, "param", "")

        Dim empresaweb As String
        Dim loginweb As String

        Dim modulow As String

        empresaweb = INIRead(sPath, control, "empresaweb", "")
        loginweb = INIRead(sPath, control, "loginweb", "")
        modulow = INIRead(sPath, control, "produto", "")


        ' modulox is never read later in this method.
        Dim modulox As String = "Cockpit"


        If Trim(modulo2) = "" Then
            Exit Sub
        End If


        Dim pasta_cockpit


        ' When the INI file has no pasta_cockpit key, the launcher is looked up next to this
        ' application's executable.
        pasta_cockpit = Trim(INIRead(sPath, control, "pasta_cockpit", Application.StartupPath))

        Dim cockpit As String = pasta_cockpit & "\QuaviNo.exe"
        ' The Boolean is converted to the string "True" or "False", and LCase then makes it
        ' comparable with "true".
        If LCase(Environment.Is64BitOperatingSystem) = "true" Then
            cockpit = pasta_cockpit & "\QuaviNo64.exe"
        End If

        ' A produto of "cubo", in any letter case, overrides the 32/64-bit choice.
        If LCase(modulow) = "cubo" Then
            cockpit = pasta_cockpit & "\quavinocubo.exe"
        End If

        ' The file is checked only for local modules. Web products and an empty produto skip this
        ' check, because they never run the executable.
        If File.Exists(cockpit) = False And modulow <> "BI Web" And modulow <> "Dashboard Web" And Trim(modulow) <> "" Then
            MsgBox("Arquivo não encontrado: " & cockpit, vbCritical)
            Exit Sub
        End If

        Try

            Dim acao2 = modo

            Dim versao = ""
            Dim shellretorno As Integer
            ' A non-empty produto other than the two web products runs the local executable. The
            ' web products open a URL, and an empty produto falls through to launching param
            ' directly.
            If modulow <> "BI Web" And modulow <> "Dashboard Web" And Trim(modulow) <> "" Then

                Dim pastaparam = ""
                ' versao32 replaces any param read from the INI file, so only "/versao=32" is
                ' passed in that case.
                If versao32 = True Then
                    param = "versao=32"
                End If
                If Trim(param) <> "" Then
                    pastaparam = "/" & param
                End If
                Dim passar = Trim(INIRead(sPath, projeto, "passar", ""))

                ' With passar set to "True", the login and password typed on the splash form are
                ' added to the command line as /login= and /password=.
                If Trim(passar) = "True" Then
                    pastaparam = pastaparam & "/login=" & splash.TextBox1.Text & "/password=" & splash.TextBox2.Text
                End If
                Dim tit As String = ""
                If Trim(TITULO) <> "" Then
                    tit = "/titulo=" & TITULO
                End If
                If Trim(pastaprojeto) <> "" Then
                    pastaparam = pastaparam & "/pastaprojeto=" & pastaprojeto
                End If


                ' Arguments are joined with "/" and no spaces. For modo "desenv", modulo "Vendas"
                ' and titulo "X", the result is "...exe desenv/Vendas/menu/titulo=X" followed by
                ' pastaparam. The menu form is minimized once the process is started.
                shellretorno = Shell(cockpit.Replace("\"c, IO.Path.DirectorySeparatorChar) & " " & Trim(acao2) & "/" & modulo2 & "/menu" & tit & pastaparam, AppWinStyle.NormalFocus)
                Me.WindowState = FormWindowState.Minimized
            Else
                If Trim(modulow) <> "" Then
                    ' projeto1 is a shared field. It keeps this module name after the click, for
                    ' other code to use.
                    projeto1 = modulo2
                    Dim pasta_web As String
                    Dim retorno_web As String

                    ' Both web keys are read from the project's section, not the control's
                    ' section, and both fall back to pastaprojeto.
                    pasta_web = Trim(INIRead(sPath, projeto, "pasta_web", pastaprojeto))
                    retorno_web = Trim(INIRead(sPath, projeto, "retorno_web", pastaprojeto))


                    If Trim(retorno_web) = "" Then
                        MsgBox("Endereço de retorno requerido para web!", vbCritical)
                        Exit Sub
                    End If

                    If Trim(empresaweb) = "" Then
                        MsgBox("Empresa/projeto requerido para web!", vbCritical)
                        Exit Sub
                    End If
                    If Trim(loginweb) = "" Then
                        MsgBox("Login requerido para web!", vbCritical)
                        Exit Sub
                    End If

                    ' Dashboard Web and BI Web build the same modulos_passagem.aspx URL. They
                    ' differ only in cockpit=sim versus cockpit=nao. Each branch returns after
                    ' handing the URL to Process.Start.
                    If modulow = "Dashboard Web" Then

                        Dim objProc1 As New System.Diagnostics.Process()

                        pasta_web = pasta_web & "/modulos_passagem.aspx?lempresa=" & empresaweb & "&modulo=" & projeto1 & "&login=" & loginweb & "&retorno=" & retorno_web & "&cockpit=sim"

                        objProc1.StartInfo.FileName = pasta_web
                        objProc1.Start()
                        Exit Sub
                    End If

                    Dim objProc As New System.Diagnostics.Process()

                    pasta_web = pasta_web & "/modulos_passagem.aspx?lempresa=" & empresaweb & "&modulo=" & projeto1 & "&login=" & loginweb & "&retorno=" & retorno_web & "&cockpit=nao"

                    objProc.StartInfo.FileName = pasta_web
                    objProc.Start()
                    Exit Sub
                End If
                ' Reached only when produto is empty. param is then treated as a path or URL and
                ' opened directly.
                If Trim(param) <> "" Then

                    Dim objProc2 As New System.Diagnostics.Process()
                    objProc2.StartInfo.FileName = param
                    objProc2.Start()
                    Exit Sub
                End If


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub MódulosToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Form2_modulos.Show()
    End Sub

    Private Sub LoginToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub EditarToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles EditarToolStripMenuItem.Click
        editar()
    End Sub

    Private Sub Form1_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        ' Moving the mouse over the form itself clears rightcontrol.
        rightcontrol = Nothing
    End Sub

    Private Sub LogoffToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles LogoffToolStripMenuItem.Click
        ' Logging off clears the stored credentials before the splash form is shown again. This
        ' matters because dock_click can pass those text boxes on the command line.
        splash.TextBox1.Text = ""
        splash.TextBox2.Text = ""
        splash.Visible = True
        splash.TextBox1.Focus()
        Me.Close()
    End Sub

    Private Sub ProjetoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProjetoToolStripMenuItem.Click
        form4.ShowDialog()


        rightcontrol = Nothing
        layouts(1)

        Dim layoutret As String

        Dim corprincipal = INIRead(sPath, projeto, "corprincipal", "")
        If Trim(corprincipal) <> "" Then
            Try
                ' A named color such as "Red" is used directly. Other values, such as "1E90FF",
                ' end up in the catch, which reads them as an HTML hex color with "#" added in
                ' front.
                Me.BackColor = Color.FromName(corprincipal)
            Catch ex As Exception
                Me.BackColor = ColorTranslator.FromHtml("#" & corprincipal)
            End Try
        End If


        ' The menu layout is saved after the project dialog, so layout and color changes carry
        ' over to the next load.
        layoutret = pastaprojeto & "\TXTs\" & projeto & ".menu"

        view.SaveLayoutToXml(layoutret)

    End Sub

    Private Sub UsuáriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsuáriosToolStripMenuItem.Click
        fusuarios.ShowDialog()

        rightcontrol = Nothing
        ' Reloads the menu through carrega_sql, so that changes made to users are shown.
        carrega_sql()

    End Sub

    Function odatareader1(query As String, Optional conex As String = "", Optional n As Integer = 0)

        Try

            ' An empty conex falls back to the shared connection string conexaou.
            If Trim(conex) = "" Then
                conex = conexaou
            End If

            If INIRead(sPath, projeto, "sqlclient", "") <> "True" Or InStr(LCase(conex), "driver") > 0 Or InStr(LCase(conex), "provider") > 0 Then

                If INIRead(sPath, projeto, "oledb", "") = "True" Or InStr(LCase(conex), "provider") > 0 Then
                    'oledb
                    Dim r As System.Data.OleDb.OleDbDataReader = ExecutaSQLDataReader(query, conex, n)
                    Return r
                Else
                    If INIRead(sPath, projeto, "mysqlclient", "") = "True" Then
                        Dim r As UniDataReader = ExecutaSQLDataReader(query, conex, n)
                        Return r
                    End If
                    If INIRead(sPath, projeto, "oracleclient", "") = "True" Then

                        Dim r As UniDataReader = ExecutaSQLDataReader(query, conex, n)
                        Return r
                    End If
                    If INIRead(sPath, projeto, "postgreclient", "") = "True" Then

                        Dim r As UniDataReader = ExecutaSQLDataReader(query, conex, n)
                        Return r
                    End If
                    If INIRead(sPath, projeto, "firebirdclient", "") = "True" Then

                        Dim r As UniDataReader = ExecutaSQLDataReader(query, conex, n)
                        Return r
                    End If

                    Dim r1 As System.Data.Odbc.OdbcDataReader = ExecutaSQLDataReader(query, conex, n)
                    Return r1
                End If

            Else
                ' Any exception, including a failed Open or a failed cast, ends in the Catch, and
                ' the function then returns Nothing. Passing a nonzero n suppresses the message
                ' box.
                Dim r As System.Data.SqlClient.SqlDataReader = ExecutaSQLDataReader(query, conex, n)
                Return r
            End If

        Catch ex As Exception
            If n = 0 Then
                MsgBox("Erro(reader1): " & ex.Message)
            End If
        End Try
    End Function


    Function ExecutaSQLDataReader(sql As String, constring As String, Optional n As Integer = 0)
        Dim objVal
        ' ocommand receives the connection and reads its ConnectionString. That way it picks the
        ' same provider family as oconexao.
        Dim con = oconexao(constring)
        Dim comm = ocommand(sql, con)
        comm.CommandTimeout = 5000
        ' Open is outside the Try, so a failed connection goes up to odatareader1.
        con.Open()
        Try
            ' On success the connection is not closed here, because the returned reader still
            ' reads through it. Closing it is left to whoever consumes the reader.
            objVal = odatareader(comm)
        Catch ex As Exception
            con.Close()
            If n = 0 Then
                MsgBox(ex.Message)
            End If
        End Try

        '* Retorno
        Return objVal

    End Function

    Function oconexao(Optional conexao As String = "", Optional tipo As String = "")

        Try
            Dim s1 As String = conexao

            If INIRead(sPath, projeto, "sqlclient", "") <> "True" Or InStr(LCase(s1), "driver") > 0 Or InStr(LCase(s1), "provider") > 0 Then

                ' And binds tighter than Or, so this reads (oledb flag And no "driver") Or
                ' "provider". For "Driver={X};..." with oledb set to "True", the result is False,
                ' and the universal client or ODBC is used instead.
                If INIRead(sPath, projeto, "oledb", "") = "True" And InStr(LCase(s1), "driver") = 0 Or InStr(LCase(s1), "provider") > 0 Then
                    'oledb
                    Return New System.Data.OleDb.OleDbConnection(s1)
                Else
                    ' The flags are tested in the order mysql, postgre, firebird, oracle. The
                    ' first one set to "True" returns a UniConnection, and the provider itself is
                    ' expected in the connection string.
                    If INIRead(sPath, projeto, "mysqlclient", "") = "True" Then
                        '' mysql
                        Return New UniConnection(s1)
                    End If
                    If INIRead(sPath, projeto, "postgreclient", "") = "True" Then
                        'postgre
                        Return New UniConnection(s1)
                    End If
                    If INIRead(sPath, projeto, "firebirdclient", "") = "True" Then
                        'firebird
                        Return New UniConnection(s1)
                    End If

                    If INIRead(sPath, projeto, "oracleclient", "") = "True" Then
                        'oracle
                        Return New UniConnection(s1)
                    End If

                    'odbc
                    Return New System.Data.Odbc.OdbcConnection(s1)
                End If


            Else

                'sqlclient
                Return New System.Data.SqlClient.SqlConnection(s1)

            End If

        Catch ex As Exception
            ' After a constructor error is shown, the function returns Nothing, and the caller's
            ' Open then fails on that Nothing.
            MsgBox(ex.Message)
        End Try

    End Function


    Function ocommand(Optional query1 As String = "", Optional connx As Object = Nothing, Optional tipo As String = "", Optional strin As String = "")
        ' If strin is not given, it is read late-bound from the connection. With neither a
        ' connection nor strin, only the INI flags decide, and a command without text or
        ' connection is returned.
        If strin = "" AndAlso connx IsNot Nothing Then
            strin = connx.connectionstring
        End If

        If INIRead(sPath, projeto, "sqlclient", "") <> "True" Or InStr(LCase(strin), "driver") > 0 Or InStr(LCase(strin), "provider") > 0 Then
            ' This uses the same precedence and test order as oconexao, so a command built from a
            ' connection's string matches that connection's provider.
            If INIRead(sPath, projeto, "oledb", "") = "True" And InStr(LCase(strin), "driver") = 0 Or InStr(LCase(strin), "provider") > 0 Then

                '' oledb
                If connx IsNot Nothing Then

                    Return New System.Data.OleDb.OleDbCommand(query1, connx)
                Else
                    Return New System.Data.OleDb.OleDbCommand

                End If

            Else
                If INIRead(sPath, projeto, "mysqlclient", "") = "True" Then
                    '' mysql
                    If connx IsNot Nothing Then

                        Return New UniCommand(query1, connx)

                    Else
                        Return New UniCommand

                    End If
                End If
                If INIRead(sPath, projeto, "postgreclient", "") = "True" Then
                    '' postgre
                    If connx IsNot Nothing Then

                        Return New UniCommand(query1, connx)

                    Else
                        Return New UniCommand

                    End If
                End If

                If INIRead(sPath, projeto, "firebirdclient", "") = "True" Then
                    '' firebird
                    If connx IsNot Nothing Then

                        Return New UniCommand(query1, connx)

                    Else
                        Return New UniCommand

                    End If
                End If

                If INIRead(sPath, projeto, "oracleclient", "") = "True" Then
                    '' oracle
                    If connx IsNot Nothing Then

                        Return New UniCommand(query1, connx)

                    Else
                        Return New UniCommand

                    End If
                End If


                'odbc
                If connx IsNot Nothing Then
                    Return New System.Data.Odbc.OdbcCommand(query1, connx)
                Else
                    Return New System.Data.Odbc.OdbcCommand
                End If
            End If

        Else
            'sqlclient
            If connx IsNot Nothing Then
                Return New System.Data.SqlClient.SqlCommand(query1, connx)
            Else
                Return New System.Data.SqlClient.SqlCommand
            End If
        End If

    End Function

End Class
