''' <summary>
''' Login dialog that checks a user name and password, optionally against a web service first, then
''' against a user table reached through form1's connection helpers. On load it rounds its corners,
''' picks a logo from several fallback paths and reads /login= and /password= switches from the
''' command line, submitting itself when both are present. OK_Click calls acessar, which fills
''' GlobalVariables.pot, lerbase and sqlu, sets perfildesenvuser and form1.sPath1, and returns
''' whether a matching row was found. OK_Click then reads pot to admit only users whose pot is "S"
''' in "desenv" mode, so acessar must run before that check. On success it sets
''' GlobalVariables.Logged and LoginName and form1.xlogin, then closes.
''' </summary>
Public Class LoginForm
    Private Declare Function CreateRoundRectRgn Lib "Gdi32" ( _
           ByVal X1 As Int32, _
           ByVal Y1 As Int32, _
           ByVal X2 As Int32, _
           ByVal Y2 As Int32, _
           ByVal X3 As Int32, _
           ByVal Y3 As Int32) As Int32

    ''' <summary>
    ''' Also called straight from LoginForm_Load with Nothing for both arguments, so it must not use
    ''' sender or e. Any exception is shown together with form1.conexaou rather than rethrown.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
        Try
            Dim acha2 As Boolean
            If String.IsNullOrWhiteSpace(UsernameTextBox.Text) Or String.IsNullOrWhiteSpace(PasswordTextBox.Text) Then
                MessageBox.Show("Faltou algum dado!")
                Me.PasswordTextBox.Text = String.Empty
                Me.UsernameTextBox.SelectAll()
            Else
                acha2 = acessar()
                If acha2 = True Then
                    ' pot was just set by acessar from column 1 of the matched row.
                    If modo = "desenv" And GlobalVariables.pot <> "S" Then
                        MessageBox.Show("Usuário deve ser administrador!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.UsernameTextBox.Text = String.Empty
                        Me.PasswordTextBox.Text = String.Empty
                        Me.UsernameTextBox.Focus()
                        Exit Sub
                    End If
                    GlobalVariables.Logged = True
                    GlobalVariables.LoginName = Me.UsernameTextBox.Text
                    form1.xlogin = UsernameTextBox.Text
                    Me.Close()
                Else

                    Dim sPath11pasta As String = ""
                    If System.IO.File.Exists(form1.pastaprojeto & "\Configs\" & "config_" & projeto & ".ini") = False Then
                        sPath11pasta = form1.pastaprojeto & "\" & "config_" & projeto & ".ini"
                    Else
                        sPath11pasta = form1.pastaprojeto & "\Configs\" & "config_" & projeto & ".ini"
                    End If

                    MessageBox.Show("Usuário ou Senha inválidos!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.PasswordTextBox.Text = String.Empty
                    Me.UsernameTextBox.SelectAll()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Erro ao abrir: " & ex.Message & " " & form1.conexaou)
        End Try
    End Sub
    ''' <summary>
    ''' Two stages. If the decrypted ativar_ws setting trims to exactly "True", a web service must
    ''' first approve the keys; outside "desenv" mode any failure there returns False, while in
    ''' "desenv" mode the message is shown and the database check still runs. The result is True
    ''' only when the user query returns at least one row.
    ''' </summary>
    Function acessar() As Boolean
        Dim arquivoraccess As String
        Dim sPath1 As String = form1.pastaprojeto & "\Configs\config_geral.ini"

        If Trim(decifrar(INIRead(sPath1, "geral", "ativar_ws", False, False, False))) = "True" Then
            Try
                Dim url2, contrachave, parametros As String
                Dim pos_contrachave As Integer
                Dim pos_retorno As Integer
                Dim pos_error As Integer
                url2 = Trim(decifrar(INIRead(sPath1, "geral", "url_ws")))
                contrachave = Trim(decifrar(INIRead(sPath1, "geral", "contrachave_ws")))
                parametros = "?chave=" & Trim(decifrar(INIRead(sPath1, "geral", "chave_ws"))) & "&chavepropria=" & Trim(decifrar(INIRead(sPath1, "geral", "chavepropria_ws")))

                'Cria uma instencia da classe WebClient
                Dim objClient As New System.Net.WebClient

                Dim conteudo As String
                'Faz o download do conteudo baixado para a string
                conteudo = objClient.DownloadString(url2 + parametros)
                ' InStr gives 1-based positions, or 0 when the marker is absent; the offsets below
                ' skip the key, its quotes and the colon.
                pos_contrachave = InStr(conteudo, "contraChave")
                pos_retorno = InStr(conteudo, "retorno")
                pos_error = InStr(conteudo, "error")
                ' For text like retorno":false, 'r' is at pos_retorno, so pos_retorno+9 lands on
                ' 'f' and the five characters read are "false".
                If Trim(LCase(Mid(conteudo, pos_retorno + 9, 5))) = "false" Then
                    Dim error1 As Object
                    ' Position of the "]" that ends the error text, searched from the "error"
                    ' marker onward.
                    error1 = InStr(pos_error, conteudo, "]")
                    ' A result that is zero or less, for example when no "]" is found, means there
                    ' is no message to extract.
                    If error1 - pos_error - 10 > 0 Then
                        ' For error":["abc"] starting at 1, "]" is at 14, so Mid(conteudo, 10, 3)
                        ' gives "abc", without its quotes.
                        MsgBox(Mid(conteudo, pos_error + 9, error1 - pos_error - 10))
                        If modo = "desenv" Then
                        Else
                            acessar = False
                            Exit Function
                        End If
                    Else
                        MsgBox("Erro na validação!")
                        If modo = "desenv" Then
                        Else
                            acessar = False
                            Exit Function
                        End If
                    End If

                Else

                    Dim virgula As Integer

                    ' For contraChave":"XY", starting at 1, the comma is at 18, so Mid(conteudo,
                    ' 15, 2) yields "XY", which must equal the configured contrachave.
                    virgula = InStr(pos_contrachave, conteudo, ",")
                    If Mid(conteudo, pos_contrachave + 14, virgula - pos_contrachave - 15) <> contrachave Then
                        MsgBox("Erro de Parâmetros de Webservice.")
                        If modo = "desenv" Then

                        Else
                            acessar = False
                            Exit Function
                        End If

                    End If
                End If


            Catch ex As Exception
                ' Also reached when a marker is missing and a computed Mid length is negative,
                ' since Mid throws ArgumentException for that.
                MsgBox("Erro de comunicação: " & ex.Message)
                If modo = "desenv" Then
                Else
                    acessar = False
                    Exit Function
                End If

            End Try

        End If
        arquivoraccess = form1.pastaprojeto & "\user.mdb"
        Dim acha As Boolean = False
        Dim sqlstringua As String
        ' Database settings come from config1.ini; its path is shared with form1 through sPath1.
        Dim sPath11 As String = form1.pastaprojeto & "\Configs\" & "config1.ini"
        Dim acharTabelaAccess As Boolean
        form1.sPath1 = sPath11
        ' Table name for the default query. A blank value is replaced with "UserFenraVel".
        GlobalVariables.sqlu = INIRead(sPath11, "section", "sqlu", "userFenraVel", False, False)
        If Trim(GlobalVariables.sqlu) = "" Then
            GlobalVariables.sqlu = "UserFenraVel"
        End If
        acharTabelaAccess = True
        ' A decrypted custom query from queryu takes priority. Only when it is blank is the
        ' default query built below.
        sqlstringua = decifrar(INIRead(sPath11, "section", "queryu", "", False, False))
        Dim conecta As String
        Dim answerm As System.Object
        ' Single quotes are doubled so the typed values can sit inside SQL string literals.
        Dim usuarioSql As String = Me.UsernameTextBox.Text.Replace("'", "''")
        Dim senhaSql As String = Me.PasswordTextBox.Text.Replace("'", "''")
        Dim senhaTrimSql As String = Trim(Me.PasswordTextBox.Text).Replace("'", "''")
        Dim senhaCifradaSql As String = ""
        If Trim(sqlstringua) = "" Then
            acharTabelaAccess = False
            senhaCifradaSql = Replace(cifrar(Trim(Me.PasswordTextBox.Text)), "'", "''")
            ' The stored password may match either the cifrar form of the trimmed password or the
            ' trimmed plain text. Column 1 here is potimizacao, later read into pot.
            sqlstringua = "Select usuario, potimizacao, lerbase, somenteorca from " & GlobalVariables.sqlu & " where usuario='" & usuarioSql & "' and (senha='" & senhaCifradaSql & "' or senha='" & senhaTrimSql & "')"
        End If
        ' A custom query receives the login and the untrimmed password through its #login# and
        ' #senha# placeholders.
        sqlstringua = Replace(Replace(sqlstringua, "#login#", usuarioSql), "#senha#", senhaSql)
        ' Each password form is replaced with "***" before the statement is written to the log.
        Dim sqlLog As String = Replace(Replace(Replace(sqlstringua, senhaCifradaSql, "***"), senhaTrimSql, "***"), senhaSql, "***")
        form1.grava_log("dados login: ", sqlLog, form1.conexaou, "")


        ' Connection type comes from tipo_stringODBC, defaulting to "odbc", and is resolved by
        ' form1.acha_tipoc.
        conecta = form1.acha_tipoc(INIRead(sPath11, "section", "tipo_stringODBC", "odbc", False, False))
        Dim conLogin As Object = form1.oconexao(form1.conexaou, "", conecta)
        answerm = form1.ExecutaSQLDataReader(sqlstringua, form1.conexaou, conecta, False, conLogin)
        Try
        ' Only the first row is read; any row at all counts as a successful login.
        If answerm.Read Then

            acha = True
            GlobalVariables.lerbase = Trim(IIf(IsDBNull(answerm("lerbase").ToString), "", answerm("lerbase").ToString))
            Select Case Trim(IIf(IsDBNull(answerm("somenteorca").ToString), "", answerm("somenteorca").ToString))
                Case "S"
                    ' The flag is only ever set to True here, never cleared.
                    perfildesenvuser = True
            End Select
            ' Reads by position, so a custom query must put the permission value in its second
            ' column.
            GlobalVariables.pot = Trim(IIf(IsDBNull(answerm(1)), "", answerm(1)))

        End If
        Finally
            ' Runs even if reading a column throws, so the reader and connection are released on
            ' every path.
            If answerm IsNot Nothing Then answerm.Close()
            conLogin.Close()
        End Try
        acessar = acha
    End Function
    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim imglogo1 As Object
        Dim imglogo2 As String

        Dim pathcfgini As String = ""

        ' Borders are removed so the rounded region below is not drawn over a frame.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

        ' The region spans the form's current size, with corners rounded by a 20 by 20 ellipse.
        ' Once the managed Region has been built from the GDI handle, ReleaseHrgn frees that
        ' handle.
        Dim hrgn As IntPtr = New IntPtr(CreateRoundRectRgn(0, 0, Width, Height, 20, 20))
        Me.Region = Region.FromHrgn(hrgn)
        Me.Region.ReleaseHrgn(hrgn)

        If System.IO.File.Exists(form1.pastaprojeto & "\Configs\" & "config_" & projeto & ".ini") = False Then
            pathcfgini = form1.pastaprojeto & "\" & "config_" & projeto & ".ini"
        Else
            pathcfgini = form1.pastaprojeto & "\Configs\" & "config_" & projeto & ".ini"
        End If

        ' Logo search order: logo2 then logo1 under images, then logo2 then logo1 in the project
        ' folder, then logotipo_icone.png under a folder named after projeto, then in the project
        ' folder. If none exists, the picture box keeps its current image.
        imglogo2 = INIRead(pathcfgini, projeto, "logo2", "", False, False)
        imglogo1 = INIRead(pathcfgini, projeto, "logo1", "", False, False)
        If System.IO.File.Exists(form1.pastaprojeto & "\images\" & imglogo2) Then
            PictureBox.Load(form1.pastaprojeto & "\images\" & imglogo2)
        Else
            If System.IO.File.Exists(form1.pastaprojeto & "\images\" & imglogo1) Then
                PictureBox.Load(form1.pastaprojeto & "\images\" & imglogo1)
            Else
                If System.IO.File.Exists(form1.pastaprojeto & "\" & imglogo2) Then
                    PictureBox.Load(form1.pastaprojeto & "\" & imglogo2)
                Else
                    If System.IO.File.Exists(form1.pastaprojeto & "\" & imglogo1) Then
                        PictureBox.Load(form1.pastaprojeto & "\" & imglogo1)
                    Else
                        If System.IO.File.Exists(form1.pastaprojeto & "\" & projeto & "\logotipo_icone.png") Then
                            PictureBox.Load(form1.pastaprojeto & "\" & projeto & "\logotipo_icone.png")
                        Else
                            If System.IO.File.Exists(form1.pastaprojeto & "\logotipo_icone.png") Then
                                PictureBox.Load(form1.pastaprojeto & "\logotipo_icone.png")
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Dim parametros As String()
        ' Command() returns the arguments after the program name. Splitting on "/" turns
        ' "/x/login=ana/password=1" into "", "x", "login=ana", "password=1". The loop starts at 2,
        ' so the piece before the first slash and the first switch are never read.
        Dim par As String = Command()
        Dim i, j As Integer
        parametros = Split(par, "/")
        For i = 2 To UBound(parametros)
            ' Matches "login" anywhere in the piece, in any case. The value is everything after
            ' its first "=".
            If InStr(LCase(parametros(i)), "login") > 0 Then
                j = InStr(parametros(i), "=")
                If j > 0 Then
                    UsernameTextBox.Text = Trim(Mid(parametros(i), j + 1))
                End If
            End If

            ' The password switch must start with "password=". It triggers the automatic submit
            ' only if a login switch appeared earlier on the line.
            If Mid(LCase(parametros(i)), 1, 9) = "password=" Then
                j = InStr(parametros(i), "=")
                If j > 0 Then
                    PasswordTextBox.Text = Trim(Mid(parametros(i), j + 1))
                    If Trim(UsernameTextBox.Text) <> "" And Trim(PasswordTextBox.Text) <> "" Then
                        ' Submits during Load; on success the form closes before it is ever shown.
                        OK_Click(Nothing, Nothing)
                    End If
                End If

            End If
        Next

        ' Applied after the fields are filled, using the "tela principal" key.
        Call idioma(Me, "tela principal")
    End Sub

    ''' <summary>
    ''' Closes without setting GlobalVariables.Logged, so the caller sees the login as not done.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
