Imports System.IO
Imports System.Data.Odbc
''' <summary>
''' Login form that starts the program. Its Load handler reads the command line and the INI files,
''' builds the connection strings, and styles the logo, colours and buttons. It then either opens
''' Form1 directly or calls valida to check the user against the user table.
''' </summary>
Public Class splash
    ''' <summary>
    ''' xstring ends up holding the connection string that valida queries, and spath is the
    ''' project-specific INI file read throughout this form.
    ''' </summary>
    Public xstring, spath As String
    ''' <summary>
    ''' Counts tmrdisplay ticks for the fade-in, and the timer stops once the count passes 7.
    ''' </summary>
    Dim tm As Integer = 0
    Private Sub splash_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Moving the working directory to the executable's folder makes any relative paths used
        ' later resolve there instead of wherever the program was launched from.
        Dim curPath As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        System.IO.Directory.SetCurrentDirectory(curPath)

        Try
            tmrdisplay.Enabled = False
            Me.Opacity = 100
            Panel1.Visible = True
            TextBox1.Focus()
            ' The command line is split on "/", so "m/p/u=abc/s=xyz" gives modo "m", projeto "p",
            ' user "abc" and password "xyz"; each piece is only read if UBound shows it exists.
            Dim parceledCommand = Split(Command(), "/")
            If UBound(parceledCommand) >= 1 And Command() <> "" Then
                projeto = parceledCommand(1)
            End If
            If Command() <> "" Then
                modo = parceledCommand(0)
            End If
            If UBound(parceledCommand) >= 2 And Command() <> "" Then
                ' Mid starts just after the first "=", and if there is no "=" InStr returns 0, so
                ' Mid starts at 1 and the whole segment is used.
                TextBox1.Text = Mid(parceledCommand(2), InStr(parceledCommand(2), "=") + 1)
            End If
            If UBound(parceledCommand) >= 3 And Command() <> "" Then
                TextBox2.Text = Mid(parceledCommand(3), InStr(parceledCommand(3), "=") + 1)
            End If

            ' With no arguments at all the project and mode fall back to fixed defaults, so the
            ' INI paths built below still point somewhere.
            If Trim(Command()) = "" Then
                projeto = "menubi"
                modo = "desenv"

            End If
            sPath1 = Form1.pastaprojeto + "\configs\config1.ini"
            ' When config1.ini marks the installation as type "dt", the demo credentials replace
            ' anything passed on the command line.
            If INIRead(sPath1, "section", "tipo", "") = "dt" Then
                TextBox1.Text = "demo"
                TextBox2.Text = "demo"
            End If
            spath = Form1.pastaprojeto + "\configs\" + projeto + "_config.ini"
            ' Every occurrence of the literal text "path" in the stored connection string is
            ' replaced by the project folder, so INI entries can stay folder-independent.
            xstring = INIRead(spath, projeto, "stringODBC", "").Replace("path", Form1.pastaprojeto)
            Dim valor = Form1.pastaprojeto + "\user.mdb"
            If Trim(xstring) = "" Then
                xstring = "DRIVER=Microsoft Access Driver (*.mdb);Pwd=CHANGE_ME;DBQ=" + valor
            End If

            sqlu = INIRead(sPath1, "section", "sqlu", "user")

            If File.Exists(Form1.pastaprojeto + "\" + projeto + ".ico") Then
                Dim myIcon As New System.Drawing.Icon(Form1.pastaprojeto + "\" + projeto + ".ico")
                Me.Icon = myIcon
            End If
            ' conexaou is read from config1.ini and, if blank, gets a Jet OLE DB default for
            ' user.mdb.
            conexaou = INIRead(sPath1, "section", "conexaou", "")

            If Trim(conexaou) = "" Then
                conexaou = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=CHANGE_ME;Data Source=" + valor
            End If
            If Trim(conexaou) = "" Then
                conexaou = "DRIVER=Microsoft Access Driver (*.mdb);Pwd=CHANGE_ME;DBQ=" + valor
            End If
            ' This replacement mirrors the one for xstring, so a conexaou entry may also contain
            ' the "path" token.
            conexaou = conexaou.Replace("path", Form1.pastaprojeto)
            ' This assignment overwrites the project-level string built above, so valida always
            ' uses conexaou; its ODBC or OLE DB branch depends on whether this text contains
            ' "provider".
            xstring = conexaou
            menuu = INIRead(sPath1, "section", "conexaomenu", "")
            ' menuu falls back to menu.mdb in the project folder when config1.ini has no
            ' conexaomenu entry.
            If Trim(menuu) = "" Then menuu = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=PLACEHOLDER_PASSWORD;Data Source=" & Form1.pastaprojeto & "\menu.mdb"

            Dim ix = INIRead(spath, projeto, "empresa", "")
            If Trim(ix) <> "" Then
                lblcompany.Text = ix
            End If



            Dim pica = INIRead(spath, projeto, "logoini", "")


            ' The logo comes from the project's logoini file when it exists, otherwise from
            ' imagem_padrao under the startup folder's images directory, and the picture box is
            ' hidden when neither file exists.
            If Trim(pica) <> "" And File.Exists(pica) Then
                piclogo.Image = Image.FromFile(pica)
            Else
                Dim pic = Application.StartupPath + "\configs\config1.ini"
                pic = INIRead(pic, "Section", "imagem_padrao", "")
                If Trim(pic) <> "" And (File.Exists(Application.StartupPath + "\images\" + pic)) Then
                    pica = Application.StartupPath + "\images\" + pic
                    piclogo.Image = Image.FromFile(pica)
                Else
                    piclogo.Visible = False
                End If
            End If

            ' fillpic "True" stretches the logo over the whole panel and hides the company label;
            ' any other value allows optional numeric size and position overrides.
            If Trim(INIRead(spath, projeto, "fillpic", "False")) = "True" Then
                piclogo.Dock = DockStyle.Fill
                piclogo.SizeMode = PictureBoxSizeMode.StretchImage
                lblcompany.Visible = False
            Else

                Dim lar = INIRead(spath, projeto, "largurapic", "")
                Dim alt = INIRead(spath, projeto, "alturapic", "")

                Dim left = INIRead(spath, projeto, "leftpic", "")
                Dim top = INIRead(spath, projeto, "toppic", "")

                ' IsNumeric guards each override, so a blank or non-numeric INI value leaves the
                ' designer's size or position unchanged.
                If IsNumeric(lar) Then
                    piclogo.Width = lar
                End If

                If IsNumeric(alt) Then
                    piclogo.Height = alt
                End If


                If IsNumeric(left) Then
                    piclogo.Left = left
                End If


                If IsNumeric(top) Then
                    piclogo.Top = top
                End If

                ' Centres the company label horizontally: a form 400 wide with a label 100 wide
                ' gives Left = 150.
                lblcompany.Left = (Me.Width - lblcompany.Width) / 2
            End If
        Catch ex As Exception
            ' Any failure above only shows a message, and Load still goes on to colours, images
            ' and the login decision below.
            MsgBox("form_splash: " + ex.ToString())
        End Try

        ' corlogin is first tried as a colour name, and only if that throws is it read as hex with
        ' "#" added, e.g. "1E90FF" becomes "#1E90FF".
        Dim cort = INIRead(spath, projeto, "corlogin", "")
        If Trim(cort) <> "" Then
            Try
                pnllogo.BackColor = System.Drawing.Color.FromName(cort)
                Panel1.BackColor = System.Drawing.Color.FromName(cort)
                Me.BackColor = System.Drawing.Color.FromName(cort)
                Label1.BackColor = Me.BackColor
                Label2.BackColor = Me.BackColor
            Catch ex As Exception
                Panel1.BackColor = System.Drawing.ColorTranslator.FromHtml("#" + cort)
                Me.BackColor = System.Drawing.ColorTranslator.FromHtml("#" + cort)
                pnllogo.BackColor = System.Drawing.ColorTranslator.FromHtml("#" + cort)
                Label1.BackColor = Me.BackColor
                Label2.BackColor = Me.BackColor
            End Try
        End If
        ' Runs after the background colour is set, so the fonts, colours and images from the INI
        ' are applied on top of it.
        load_images()

        ' The default is "True", so a project INI without a nologin key skips the login entirely;
        ' Form1 is shown modally and the splash closes when it returns.
        If Trim(INIRead(spath, projeto, "nologin", "True")) = "True" Then
            Form1.ShowDialog()
            Me.Close()
            Exit Sub
        End If

        ' When both boxes were already filled from the command line or demo mode, the login check
        ' runs immediately without user input.
        If TextBox1.Text <> "" And TextBox2.Text <> "" Then
            valida()
        End If

    End Sub

    Private Sub tmrdisplay_Tick(sender As System.Object, e As System.EventArgs) Handles tmrdisplay.Tick
        Try
            tm = tm + 1

            ' Each tick raises opacity by 0.15 until the eighth tick, when the panel is shown, the
            ' timer stops and the form is made fully opaque.
            If tm > 7 Then
                Panel1.Visible = True
                TextBox1.Focus()
                tmrdisplay.Enabled = False
                Me.Opacity = 100
            Else : Me.Opacity = Me.Opacity + 0.15
            End If

        Catch err As Exception
            MsgBox("Erro tick: " & err.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        valida()
    End Sub

    ''' <summary>
    ''' CloseConnection ties the connection's lifetime to the reader, so the caller must close the
    ''' returned reader to release the connection.
    ''' </summary>
    Public Function ExecutaSQLDataReader(ByVal sql As String, ByVal constring As String) As OdbcDataReader
        Dim conn As OdbcConnection = New OdbcConnection(constring)
        Dim cmd As OdbcCommand = New OdbcCommand(sql, conn)
        cmd.CommandTimeout = 5000
        conn.Open()
        ExecutaSQLDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' OLE DB counterpart of ExecutaSQLDataReader, opening its own connection from constring on
    ''' each call.
    ''' </summary>
    Public Function ExecutaSQLDataReadero(ByVal sql As String, ByVal constring As String) As OleDb.OleDbDataReader
        Dim conn As OleDb.OleDbConnection = New OleDb.OleDbConnection(constring)
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn)
        cmd.CommandTimeout = 5000
        conn.Open()
        ExecutaSQLDataReadero = cmd.ExecuteReader()
    End Function

    ''' <summary>
    ''' Each value becomes a positional "?" parameter in the order given, so the argument order must
    ''' match the placeholders in sql; a Nothing value is sent as "".
    ''' </summary>
    Private Function ExecutaSQLDataReaderParam(ByVal sql As String, ByVal constring As String, ByVal ParamArray valores() As Object) As OdbcDataReader
        Dim conn As OdbcConnection = New OdbcConnection(constring)
        Dim cmd As OdbcCommand = New OdbcCommand(sql, conn)
        cmd.CommandTimeout = 5000
        For Each valor As Object In valores
            cmd.Parameters.AddWithValue("?", If(valor, ""))
        Next
        conn.Open()
        ExecutaSQLDataReaderParam = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    Private Function ExecutaSQLDataReaderoParam(ByVal sql As String, ByVal constring As String, ByVal ParamArray valores() As Object) As OleDb.OleDbDataReader
        Dim conn As OleDb.OleDbConnection = New OleDb.OleDbConnection(constring)
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn)
        cmd.CommandTimeout = 5000
        For Each valor As Object In valores
            cmd.Parameters.AddWithValue("?", If(valor, ""))
        Next
        conn.Open()
        ExecutaSQLDataReaderoParam = cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ''' <summary>
    ''' Returns the query's first column of the first row; a DBNull result becomes 0, and if the
    ''' query throws the message is shown and Nothing is returned after the connection is closed.
    ''' </summary>
    Public Function ExecutaSQLScalar(ByVal sql As String, ByVal constring As String)
        Dim conn As OdbcConnection = New OdbcConnection(constring)
        Dim cmd As OdbcCommand = New OdbcCommand(sql, conn)
        cmd.CommandTimeout = 5000
        conn.Open()
        Dim retScalar
        Try
            retScalar = cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If IsDBNull(retScalar) Then : retScalar = 0
        End If

        conn.Close()
        ExecutaSQLScalar = retScalar
    End Function
    ''' <summary>
    ''' Same contract as ExecutaSQLScalar, but uses an OLE DB connection string.
    ''' </summary>
    Public Function ExecutaSQLScalaro(ByVal sql As String, ByVal constring As String)
        Dim conn As OleDb.OleDbConnection = New OleDb.OleDbConnection(constring)
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, conn)
        cmd.CommandTimeout = 5000
        conn.Open()
        Dim retScalar
        Try
            retScalar = cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If IsDBNull(retScalar) Then : retScalar = 0
        End If

        conn.Close()
        ExecutaSQLScalaro = retScalar
    End Function


    Private Sub Button2_Click_2(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Pressing Enter in the password box submits the login the same way as Button1.
        If e.KeyChar.ToString = ControlChars.Cr Then
            valida()
        End If
    End Sub

    ''' <summary>
    ''' Checks the typed credentials and, on success, hides the splash, sets master and asistema
    ''' from the user's row, and runs a new Form1 modally.
    ''' </summary>
    Public Sub valida()

        ' First-access mode prompts a user who has no dprim_<user> key in config1.ini; after the
        ' dialog closes, or on Cancel, the normal credential check still runs.
        If Trim(INIRead(spath, projeto, "primeiroacesso", "")) = "True" Then
            Dim text = Trim(INIRead(sPath1, "section", "dprim_" + TextBox1.Text, ""))
            If text = "" Then
                If MsgBox("Primeiro Acesso ao sistema. É necessário alterar sua senha." + Chr(13) + "Clique em OK para alterar agora." + Chr(13) + "- você tem 7 dias para alterar sua senha.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    ' Opens fusuarios tagged "primeiro" with the user fixed and the administrative
                    ' controls hidden, so only the password change is reachable.
                    fusuarios.Tag = "primeiro"
                    fusuarios.text2.Text = TextBox1.Text
                    fusuarios.text2.Enabled = False
                    fusuarios.GroupBox2.Visible = False
                    fusuarios.ComboBox1.Visible = False
                    fusuarios.List6.Visible = False
                    fusuarios.Label3.Visible = False
                    fusuarios.Label5.Visible = False
                    fusuarios.Label6.Visible = False
                    fusuarios.ExcluirToolStripMenuItem.Visible = False
                    fusuarios.CheckBox3.Visible = False
                    fusuarios.CheckBox4.Visible = False
                    fusuarios.ShowDialog()
                End If
            End If
        End If


        ' InStr returns 0 when "provider" is absent, so an ODBC "DRIVER=..." string takes this
        ' branch and a "Provider=Microsoft.Jet..." string takes the OLE DB branch.
        If InStr(LCase(xstring), "provider") = 0 Then
            ' The table name comes from sqlu (default "user") and is concatenated, while the user
            ' and the two password forms are bound as parameters; the stored password may match
            ' either the cifrar output or the plain trimmed text.
            Dim sql = "Select * from " + sqlu + " where usuario=? and (senha=? or senha=?)"
            Dim dr As OdbcDataReader
            dr = ExecutaSQLDataReaderParam(sql, xstring, TextBox1.Text, cifrar(Trim(TextBox2.Text)), Trim(TextBox2.Text))
            If dr.Read Then
                ' A NULL congelado counts as "N"; only "S" sets master, and nothing here sets it
                ' back to False.
                If IIf(IsDBNull(dr!congelado), "N", dr!congelado) = "S" Then
                    master = True
                End If
                ' extrairdados is kept only when it is "d" or "b"; for NULL, CStr throws inside
                ' snull, which returns Nothing, and Nothing compares equal to "" so asistema
                ' becomes "".
                asistema = snull(dr!extrairdados, "")
                If asistema <> "d" And asistema <> "b" Then
                    asistema = ""
                End If


                ' The reader is closed before Form1 opens, which also closes its connection
                ' through CloseConnection.
                dr.Close()
                Me.Hide()
                Try
                    Dim mform = New Form1
                    mform.ShowDialog()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

                ' Once Form1's dialog returns the splash is still hidden, so it closes.
                If Not Me.Visible Then Me.Close()
            Else
                dr.Close()
                MsgBox("Usuario ou senha inválidos!", MsgBoxStyle.Information)
                TextBox1.Focus()
            End If
        Else
            ' OLE DB branch, with the same query, parameter order and result handling as the ODBC
            ' branch above.
            Dim sql = "Select * from " + sqlu + " where usuario=? and (senha=? or senha=?)"
            Dim dr As OleDb.OleDbDataReader
            dr = ExecutaSQLDataReaderoParam(sql, xstring, TextBox1.Text, cifrar(Trim(TextBox2.Text)), Trim(TextBox2.Text))
            If dr.Read Then
                If IIf(IsDBNull(dr!congelado), "N", dr!congelado) = "S" Then
                    master = True
                End If
                asistema = snull(dr!extrairdados, "")
                If asistema <> "d" And asistema <> "b" Then
                    asistema = ""
                End If

                dr.Close()
                Me.Hide()
                Try
                    Dim mform = New Form1
                    mform.ShowDialog()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

                If Not Me.Visible Then Me.Close()
            Else
                dr.Close()
                MsgBox("Usuario ou senha inválidos!", MsgBoxStyle.Information)
                TextBox1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Converts a value with CStr; if the conversion throws, as it does for DBNull, it returns
    ''' Nothing, or "0" when tipo is "num".
    ''' </summary>
    Function snull(ByVal txt As Object, Optional ByVal tipo As String = "") As String
        Try
            snull = CStr(txt)
        Catch ee As Exception
            snull = Nothing
            If tipo = "num" Then
                snull = CStr(0)
            End If
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Creates the project's images folder if needed, then applies optional button images and the
    ''' label and button fonts and colours from the project INI.
    ''' </summary>
    Sub load_images()
        Try

            If Not Directory.Exists(Form1.pastaprojeto + "\images") Then
                Directory.CreateDirectory(Form1.pastaprojeto + "\images")
            End If

            Dim im = INIRead(spath, projeto, "imentrar_menu", "")
            If Trim(im) <> "" Then
                ' Image names are relative to the project's images folder; a missing file throws
                ' and ends all the remaining styling through the outer catch.
                Button1.Image = Image.FromFile(Form1.pastaprojeto + "\images\" + im)
            End If

            im = INIRead(spath, projeto, "imsair_menu", "")
            If Trim(im) <> "" Then
                Button2.Image = Image.FromFile(Form1.pastaprojeto + "\images\" + im)
            End If

            Dim t = Trim(INIRead(spath, projeto, "LOGIN_fonte", ""))
            If t <> "" Then
                ' The INI font text is turned into a Font by Form1.FontFromString.
                Label1.Font = Form1.FontFromString(t)
            End If

            t = Trim(INIRead(spath, projeto, "LOGIN_cor", ""))
            If t <> "" Then
                Try
                    ' Colours are tried as hex first and then as a name, the opposite order to
                    ' corlogin; if both throw the inner catch leaves the default colour.
                    Label1.ForeColor = System.Drawing.ColorTranslator.FromHtml("#" + t)
                Catch ex As Exception
                    Try
                        Label1.ForeColor = System.Drawing.Color.FromName(t)
                    Catch ex2 As Exception
                    End Try
                End Try
            End If

            t = Trim(INIRead(spath, projeto, "SENHA_fonte", ""))
            If t <> "" Then
                ' Same font handling as the login label, applied to the password label.
                Label2.Font = Form1.FontFromString(t)
            End If

            t = Trim(INIRead(spath, projeto, "SENHA_cor", ""))
            If t <> "" Then
                Try
                    ' Same hex-then-name colour fallback as LOGIN_cor.
                    Label2.ForeColor = System.Drawing.ColorTranslator.FromHtml("#" + t)
                Catch ex As Exception
                    Try
                        Label2.ForeColor = System.Drawing.Color.FromName(t)
                    Catch ex2 As Exception
                    End Try
                End Try
            End If

            t = Trim(INIRead(spath, projeto, "ENTRAR_fonte", ""))
            If t <> "" Then
                ' Same font handling, applied to the enter button.
                Button1.Font = Form1.FontFromString(t)
            End If

            t = Trim(INIRead(spath, projeto, "ENTRAR_cor", ""))
            If t <> "" Then
                Try
                    ' Same hex-then-name colour fallback, applied to the enter button text.
                    Button1.ForeColor = System.Drawing.ColorTranslator.FromHtml("#" + t)
                Catch ex As Exception
                    Try
                        Button1.ForeColor = System.Drawing.Color.FromName(t)
                    Catch ex2 As Exception
                    End Try
                End Try
            End If
            t = Trim(INIRead(spath, projeto, "SAIR_fonte", ""))
            If t <> "" Then
                ' Same font handling, applied to the exit button.
                Button2.Font = Form1.FontFromString(t)
            End If

            t = Trim(INIRead(spath, projeto, "SAIR_cor", ""))
            If t <> "" Then
                Try
                    ' Same hex-then-name colour fallback, applied to the exit button text.
                    Button2.ForeColor = System.Drawing.ColorTranslator.FromHtml("#" + t)
                Catch ex As Exception
                    Try
                        Button2.ForeColor = System.Drawing.Color.FromName(t)
                    Catch ex2 As Exception
                    End Try
                End Try
            End If

        Catch eee As Exception
            ' Shows only the message, and the splash keeps whatever styling was applied before the
            ' failure.
            MsgBox("Erro load_images: " & eee.Message)
            Exit Sub
        End Try

    End Sub
End Class
