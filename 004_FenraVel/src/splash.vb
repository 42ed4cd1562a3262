Imports System.Drawing.Text
Imports Devart.Data.Universal
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Compression

Imports System.Security.Cryptography
Imports System.DirectoryServices


''' <summary>
''' Prepares the program's data and configuration files, reads launch options and branding, enforces
''' the license-file date rules, and then signs the user in before opening the admin form. Two Load
''' handlers share the work: one rounds the window and promotes "_novo" template files to their live
''' names, and the other migrates data to SQLite, parses the command line, checks the license file
''' and may log in or launch directly. valida is reached from the OK button, from Enter in the
''' password box, or from automatic login, and it tries a web service or directory check, then the
''' local user table, then an online serial check. Every successful path shows admin modally and
''' ends the process, so code after those calls only runs when a step fails. State is shared with
''' the rest of the program through globals such as modo, projeto, conexaou, sqlu, dtult and dtorig.
''' </summary>
Public Class splash
    ''' <summary>
    ''' Root folder for every file this form touches; each path below is built by appending a
    ''' backslash-prefixed relative name to it.
    ''' </summary>
    Public pastaprojeto As String = System.Windows.Forms.Application.StartupPath
    ''' <summary>
    ''' Connection string for the user table: splash_Load sets it from conexaou or the local
    ''' user.db, and valida overwrites it when config1.ini holds its own encrypted conexaou.
    ''' </summary>
    Public xstring As String
    ''' <summary>
    ''' splash_Load assigns this the MenuBI_config.ini path, which it uses for caption, identity and
    ''' serial lookups; fm_main_Load uses a local variable of the same name instead.
    ''' </summary>
    Public spath As String
    ''' <summary>
    ''' GDI call that returns a region handle for a rectangle with rounded corners; X3 and Y3 are
    ''' the width and height of the corner ellipse.
    ''' </summary>
    Private Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer
    Private tm As Integer = 0
    ''' <summary>
    ''' Title used on this form's message boxes; taken from the MenuBI caption in MenuBI_config.ini,
    ''' or projeto when that is empty.
    ''' </summary>
    Private ambi As String = ""
    Private Sub fm_main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Registers the System.Data assembly with the library's deserialization settings, so its
        ' types can be read back by library components used later.
        DeserializationSettings.RegisterTrustedAssembly("System.Data, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
        ' Corner ellipses of 50 by 50 pixels over the whole form size; the border is removed
        ' afterwards so only the rounded shape shows.
        Dim hrgn As IntPtr = New IntPtr(CreateRoundRectRgn(0, 0, Me.Width, Me.Height, 50, 50))
        Me.Region = System.Drawing.Region.FromHrgn(hrgn)
        Me.FormBorderStyle = FormBorderStyle.None
        Dim spath As String = pastaprojeto & "\configs\menuBI_config.ini"
        ambi = INIRead(spath, "MenuBI", "caption")
        If ambi = "" Then
            ambi = projeto
        End If
        ' tx is set just before each Move, so the catch knows which step failed; the user.db step
        ' leaves it at 0. Example: if menu.db and menu_novo.db are both missing, the Move throws
        ' with tx = 2.
        Dim tx As Integer = 0
        Try
            ' Each block renames the template to the live name only when the live file is missing.
            ' All moves share one Try, so a failed move skips every file after it.
            If Not IO.File.Exists(pastaprojeto & "\user.db") Then
                IO.File.Move(pastaprojeto & "\user_novo.db", pastaprojeto & "\user.db")
            End If
            If Not IO.File.Exists(pastaprojeto & "\auditoria.db") Then
                tx = 1
                IO.File.Move(pastaprojeto & "\auditoria_novo.db", pastaprojeto & "\auditoria.db")
            End If
            If Not IO.File.Exists(pastaprojeto & "\menu.db") Then
                tx = 2
                IO.File.Move(pastaprojeto & "\menu_novo.db", pastaprojeto & "\menu.db")
            End If
            If Not IO.File.Exists(pastaprojeto & "\favoritos.db") Then
                tx = 3
                IO.File.Move(pastaprojeto & "\favoritos_novo.db", pastaprojeto & "\favoritos.db")
            End If
            If Not IO.File.Exists(pastaprojeto & "\configs\MenuBI_config.ini") Then
                tx = 4
                IO.File.Move(pastaprojeto & "\configs\MenuBI_config_novo.ini", pastaprojeto & "\configs\MenuBI_config.ini")
            End If
            If Not IO.File.Exists(pastaprojeto & "\configs\config_geral.ini") Then
                tx = 5
                IO.File.Move(pastaprojeto & "\configs\config_geral_novo.ini", pastaprojeto & "\configs\config_geral.ini")
            End If
            If Not IO.File.Exists(pastaprojeto & "\configs\config1.ini") Then
                tx = 6
                IO.File.Move(pastaprojeto & "\configs\config1_novo.ini", pastaprojeto & "\configs\config1.ini")
            End If
        Catch ex As Exception
            Dim t As String = "Erro ao inicializar arquivo: "
            Select Case tx
                Case 0
                    t = t & " user"
                Case 1
                    t = t & " auditoria"
                Case 2
                    t = t & " menu"
                Case 3
                    t = t & " favorits"
                Case 4 'ini
                    t = t & " MenuBI"
                Case 5 'ini
                    t = t & " config_geral"
                Case 6 'ini
                    t = t & " config1"
            End Select

            ' The message shows the exception text, passed through fmsgbox with the "erro" style.
            XtraMessageBox.Show(fmsgbox("Erro ao preparar arquivos: " & ex.Message, "erro"))
        End Try
    End Sub
    ''' <summary>
    ''' End stops the whole process at once, without the usual form closing steps.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        End
    End Sub
    Private Sub splash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any command-line text means an automated launch: the splash stays hidden and the later
        ' Command() branch opens admin without a login.
        If Command() <> "" Then Me.Visible = False
        Dim configfile As String = pastaprojeto & "\Configs\config1.ini"
        ' The SQLite migration runs unless config1.ini sets sqlite to "nao"; a missing key reads
        ' as "", so it runs by default.
        If INIRead(configfile, "section", "sqlite", "") <> "nao" Then
            verifica_sqlite()
        End If
        Dim pdf As String = "NovoFenraVel2022.pdf"
        Try
            ' Opens the PDF through the file association in the startup folder; it is deleted
            ' further down after a five-second wait, and errors in either step are ignored.
            If IO.File.Exists(Application.StartupPath & "\" & pdf) Then
                Dim p As New Process()
                p.StartInfo.WorkingDirectory = Application.StartupPath
                p.StartInfo.FileName = pdf
                p.Start()
            End If
        Catch ex As Exception
        End Try
        Try
            ' Removes these two executables from the startup folder when present; any delete error
            ' is swallowed.
            Dim t As String = Application.StartupPath & "\MenuMelleTecBI.exe"
            If IO.File.Exists(t) Then
                IO.File.Delete(t)
            End If
            t = Application.StartupPath & "\MenuMelleTecBI32.exe"
            If IO.File.Exists(t) Then
                IO.File.Delete(t)
            End If
        Catch ex As Exception
        End Try
        ' nform points to Form1's default instance; valida later turns off its export flags for
        ' some users.
        nform = Form1
        SimpleButton1.BackColor = Color.Orange
        projeto = "MenuBI"
        Try
            Me.Opacity = 80
            textbox1.Focus()
            extras = Command()
            ' The command line is split on "/": field 0 is the mode, field 1 the project, and
            ' later fields may carry credentials. Example "desenv/Vendas/login=ana/password=x"
            ' gives modo "desenv", projeto "Vendas", login "ana", password "x". An empty command
            ' line splits into one empty field, so UBound is 0 and the loop below does not run.
            Dim words As Object = Split(Command(), "/")
            If UBound(words) >= 1 And Command() <> "" Then
                projeto = words(1)
                pprojeto = projeto
                modo = words(0)
            End If
            If Command() <> "" Then modo = words(0)
            ' Starts at index 2 so the mode and project fields are never read as credentials. A
            ' login field only has to contain "login", but a password field must start with
            ' "password="; the value is the trimmed text after the first "=".
            For I = 2 To UBound(words)
                If InStr(LCase(words(I)), "login") > 0 Then
                    Dim p1 As Integer = InStr(words(I), "=")
                    If p1 > 0 Then
                        textbox1.Text = Trim(Mid(words(I), p1 + 1))
                    End If
                End If
                If Mid(LCase(words(I)), 1, 9) = "password=" Then
                    Dim p1 As Integer = InStr(words(I), "=")
                    If p1 > 0 Then
                        Textbox2.Text = Trim(Mid(words(I), p1 + 1))
                    End If
                End If
            Next
            configfile = pastaprojeto & "\configs\config1.ini"
            spath = pastaprojeto & "\configs\MenuBI_config.ini"

            Dim dbPath As String = pastaprojeto & "\user.mdb"
            ' The user table name defaults to "user" when the key is absent, and to UserFenraVel
            ' when the key exists but is empty.
            sqlu = INIRead(configfile, "section", "sqlu", "user")
            If sqlu = "" Then
                sqlu = "UserFenraVel"
            End If

            ' The favorites template is copied here as well, in case the earlier rename did not
            ' produce favoritos.db.
            If Not IO.File.Exists(pastaprojeto & "\favoritos.db") And IO.File.Exists(pastaprojeto & "\favoritos_novo.db") Then
                IO.File.Copy(pastaprojeto & "\favoritos_novo.db", pastaprojeto & "\favoritos.db")
            End If
            Me.LookAndFeel.SetSkinStyle("DevExpress Style")

            conexaou = INIRead(configfile, "section", "conexaou")
            Dim tipogeral As String
            If Trim(conexaou) <> "" Then
                tipogeral = acha_tipoc(INIRead(configfile, "section", "tipo_stringodbc", ""))
            End If
            conexaou = conexaou.Replace("path", pastaprojeto)
            ' Whenever a local user.db exists, it wins over the configured connection: SQLite
            ' provider and the UserFenraVel table.
            If IO.File.Exists(pastaprojeto & "\user.db") Then
                sqlu = "UserFenraVel"
                dbPath = pastaprojeto & "\user.db"
                conexaou = "Provider=SQLite; Data Source =" & dbPath & ";Version=3;"
            End If
            xstring = conexaou
            ' Caption is read from the project's section of MenuBI_config.ini; the label is hidden
            ' below when a logo image is found.
            Dim captonsistema As String = INIRead(spath, projeto, "caption", "FenraVel Desktop")
            If Trim(captonsistema) <> "" Then
                lblcompany.Text = captonsistema
            Else
                lblcompany.Text = "FenraVel Desktop"
            End If
            Dim ico As String = Application.StartupPath & "\configs\config1.ini"
            ' Logo file name comes from config1.ini (default logonovo.bmp) and must exist under
            ' the images folder to replace the caption label.
            Dim config2 As String = INIRead(configfile, "Section", "imagem_padrao", "logonovo.bmp")
            If Trim(config2) <> "" And IO.File.Exists(Application.StartupPath & "\images\" & config2) Then
                Dim img As String = Application.StartupPath & "\images\" & config2
                piclogo.Image = Bitmap.FromFile(img)
                piclogo.Visible = True
                piclogo.Refresh()
                piclogo.SizeMode = PictureBoxSizeMode.StretchImage
                lblcompany.Visible = False
            Else
                piclogo.Visible = False
            End If
            ' Centers the caption label horizontally in the form.
            lblcompany.Left = (Me.Width - lblcompany.Width) / 2
        Catch ex As Exception
            MsgBox("form_splash: " & ex.ToString)
        End Try

        ' Automatic login only happens when identidade is "sim" in the project or "section"
        ' section, modo already holds "desenv", there is no command line, and both credential
        ' boxes are filled.
        If ((Trim(INIRead(spath, projeto, "identidade", "")) = "sim") Or Trim(INIRead(spath, "section", "identidade", "")) = "sim") And modo = "desenv" And Command() = "" Then
            If textbox1.Text <> "" And Textbox2.Text <> "" Then
                valida()
            End If
        ElseIf Command() <> "" Then
            Dim ic As Icon = fico(pprojeto)
            If Not ic Is Nothing Then
                Me.Icon = ic
            End If
            iconn = Me.Icon
            Me.Hide()
            GlobalVariables.LoginName = textbox1.Text
            admin.mlogado.Text = "Usuário logado: " & GlobalVariables.LoginName
            Dim f As New admin
            f.ShowDialog()
            End
        End If
        ' fico with no argument supplies the default icon; iconn keeps it so other forms can reuse
        ' it.
        Dim icon1 As Icon = fico()
        If icon1 IsNot Nothing Then
            Me.Icon = icon1
        End If
        iconn = Me.Icon
        Try
            If IO.File.Exists(Application.StartupPath & "\" & pdf) Then
                ' Waits five seconds so the viewer started earlier can open the PDF before it is
                ' removed; a locked file only raises an exception, which is ignored.
                System.Threading.Thread.Sleep(5000)
                IO.File.Delete(Application.StartupPath & "\" & pdf)
            End If
        Catch ex As Exception
        End Try

        Dim computador As String = fnc_RetiraAcentos(System.Net.Dns.GetHostName().ToString)
        Dim licfile As String = pastaprojeto & "\Configs\config_" & projeto & ".dll"
        ' server_lic in config1.ini replaces the host name, but only for choosing the license
        ' file; computador is reset to the real host name below.
        Dim prime As String = INIRead(configfile, "section", "server_lic", "")
        If Trim(prime) <> "" Then
            computador = prime
        End If
        If IO.File.Exists(pastaprojeto & "\wclst_" & computador & ".dll") Then
            IO.File.Delete(pastaprojeto & "\wclst_" & computador & ".dll")
        End If
        ' License file lookup order: wclst.dll, then wclst_<computer>.dll, then back to wclst.dll
        ' if neither exists.
        Dim licfile2 As String = pastaprojeto & "\wclst.dll"
        If Not IO.File.Exists(licfile2) Then
            licfile2 = pastaprojeto & "\wclst_" & computador & ".dll"
        End If
        If Not IO.File.Exists(licfile2) Then
            licfile2 = pastaprojeto & "\wclst.dll"
        End If
        Dim serial As String = ""
        computador = fnc_RetiraAcentos(System.Net.Dns.GetHostName().ToString)
        Dim licfile1 As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        Dim pv As Boolean = IO.File.Exists(licfile1)
        Try
            ' Two layouts are read. In one, the first line holds three fields joined by "<BR>":
            ' last access, then expiry and serial, which are decrypted again. In the other, there
            ' are up to three encrypted lines in that same order. Missing lines leave dtorig and
            ' serial unchanged.
            If IO.File.Exists(licfile2) Then
                Dim Fs As FileStream
                Dim Reader As StreamReader
                Fs = New FileStream(licfile2, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Reader = New StreamReader(Fs)
                dtult = decifrar(Reader.ReadLine)
                If InStr(dtult, "<BR>") > 0 Then
                    Dim d1 As String() = Split(dtult, "<BR>")
                    dtult = d1(0)
                    dtorig = decifrar(d1(1))
                    serial = decifrar(d1(2))
                Else
                    If Not Reader.EndOfStream Then dtorig = decifrar(Reader.ReadLine)
                    If Not Reader.EndOfStream Then serial = decifrar(Reader.ReadLine)
                End If
                Reader.Close()
                ' When serial is "sim" for the project, the file name, expiry and serial are
                ' logged.
                If INIRead(spath, projeto, "serial", "") = "sim" Then
                    grava_logs(acha_idioma("Inicio: ") & licfile2, dtorig, serial)
                End If
                Try
                    ' Refuses to start if today is earlier than the last recorded access, which
                    ' catches a clock set backwards; a date that cannot be parsed is ignored.
                    If Now.Date < CDate(dtult).Date Then
                        Dim dt As String = acha_idioma("Data não pode ser inferior ao último acesso!")
                        XtraMessageBox.Show(dt, ambi, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                    End If
                Catch ex As Exception
                End Try
            End If
            If Trim(serial) <> "" And InStr(serial, "//") > 0 Then
                Dim p1 As Integer = InStr(serial, "//")
                Dim p2 As Integer = InStr(p1 + 2, serial, "//")
                If p2 > 0 Then
                    p1 = p2
                End If
                Dim serial2 As String = Trim(Mid(serial, 1, p1 - 1))
                Dim serial4 As String = Trim(decifrar(Mid(serial, p1 + 2)))
            End If
            ' A missing or invalid expiry date is treated as now plus 30 days.
            If Trim(dtorig) = "" Or Not IsDate(dtorig) Then
                dtorig = Now.AddDays(30)
            End If
            ' tipo "dt" in config1.ini marks a demo copy; once the expiry date has passed, the
            ' program stops here.
            If Now > dtorig And INIRead(configfile, "section", "tipo") = "dt" Then
                Dim dt As String = acha_idioma("Cópia DEMO expirada, contate o seu distribuidor!")
                XtraMessageBox.Show(dt, ambi, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End If
            Dim afc100 As Boolean = False
            ' A demo copy within 20 days of expiry rewrites the file in the three-line layout
            ' (now, expiry, serial) and warns. Example: expiry 15 days away gives 15 <= 20, so the
            ' file is rewritten and the message says 15 days.
            If DateDiff(DateInterval.Day, Now, CDate(dtorig)) <= 20 And INIRead(configfile, "section", "tipo") = "dt" Then
                Dim Writer As StreamWriter
                Dim Fs As FileStream
                Fs = New FileStream(licfile2, FileMode.Create, FileAccess.Write, FileShare.Read)
                Writer = New StreamWriter(Fs)
                Writer.WriteLine(cifrar(Now))
                If Trim(dtorig) = "" Then
                    Writer.WriteLine(cifrar(CDate(dtult).AddDays(30)))
                    dtorig = Now.AddDays(30)
                Else
                    Writer.WriteLine(cifrar(dtorig))
                End If
                Dim dt As String = acha_idioma("Sua cópia DEMO vai expirar em " & DateDiff(DateInterval.Day, Now, CDate(dtorig)) & " dias, ative agora!")
                XtraMessageBox.Show(dt, ambi, MessageBoxButtons.OK, MessageBoxIcon.Error)
                afc100 = True
                form_serialn.Label5.Text = dt
                Writer.WriteLine(serial)
                Writer.Close()
            ElseIf Trim(computador) = "" Or Trim(serial) = "" Then
                Dim Writer As StreamWriter
                Dim Fs As FileStream
                Fs = New FileStream(licfile2, FileMode.Create, FileAccess.Write, FileShare.Read)
                Writer = New StreamWriter(Fs)
                Writer.WriteLine(cifrar(Now))
                If Trim(dtorig) = "" Then
                    Writer.WriteLine(cifrar(CDate(dtult).AddDays(30)))
                    dtorig = Now.AddDays(30)
                Else
                    Writer.WriteLine(cifrar(dtorig))
                End If
                If XtraMessageBox.Show(acha_idioma("Atenção, você tem") & " " & DateDiff(DateInterval.Day, Now, CDate(dtorig)) & " " & acha_idioma("dias para registrar o BI, deseja validar agora?"), ambi, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    form_serialn.Label5.Text = acha_idioma("Atenção, você tem") & " " & DateDiff(DateInterval.Day, Now, CDate(dtorig)) & " " & acha_idioma("dias para registrar o BI")
                    afc100 = True
                End If
                ' A negative day count means the grace period is over, so the serial form is shown
                ' even if the user answered No.
                If DateDiff(DateInterval.Day, Now, CDate(dtorig)) < 0 Then
                    afc100 = True
                    form_serialn.Label5.Text = ""
                End If
                If afc100 Then
                    form_serialn.computador = computador
                    form_serialn.ShowDialog()
                    ' serial1 is the form's result: "" means invalid, "falso" means bad
                    ' credentials, "-3" means no connection (the program ends), and any other
                    ' value is a valid serial. On success, tipo becomes "cliente", so the demo
                    ' checks above no longer apply on later launches.
                    serial = form_serialn.serial1
                    If Trim(serial) = "" Then
                        Dim dt As String = acha_idioma("Validação inválida, contate o seu fabricante!")
                        XtraMessageBox.Show(dt, ambi, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ElseIf serial = "falso" Then
                        serial = ""
                        Dim dt As String = acha_idioma("Login ou senha inválidos, contate o fabricante!")
                        XtraMessageBox.Show(dt, ambi, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ElseIf serial = "-3" Then
                        serial = ""
                        Dim dt As String = acha_idioma("Conexão de validação não realizada, contate o fabricante!")
                        XtraMessageBox.Show(dt, ambi, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                    ElseIf Trim(serial) <> "" Then
                        Dim dt As String = acha_idioma("Licenciamento realizado com sucesso!")
                        XtraMessageBox.Show(dt, ambi, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        INIWrite(configfile, "section", "tipo", "cliente")
                    End If
                End If
                If Trim(serial) <> "" And InStr(serial, "//") > 0 Then
                    Dim p1 As Integer = InStr(serial, "//")
                    Dim serial2 As String = Trim(Mid(serial, 1, p1 - 1))
                End If
                ' Writes the final serial, possibly empty, so the next launch reads it as the
                ' third line.
                Writer.WriteLine(serial)
                Writer.Close()
            End If
        Catch ex As Exception
            ' Any failure in the license steps shows the full exception and closes the splash.
            XtraMessageBox.Show(ex.ToString)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the external check passes. If the decrypted ativar_ws is "True", a web
    ''' service is queried and its text reply is parsed by position; success returns at once without
    ''' the directory check. In "desenv" mode, web service errors do not block: a failed reply still
    ''' falls through to True, and a communication error falls through to the directory check.
    ''' Otherwise the dominio_ad domain decides, and an empty domain gives False.
    ''' </summary>
    Public Function acessar() As Boolean
        acessar = False
        Dim configfile As String = pastaprojeto & "\Configs\config_geral.ini"
        If Trim(decifrar(INIRead(configfile, "geral", "ativar_ws", False))) = "True" Then
            Try
                System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
                Dim urlws As String = Trim(decifrar(INIRead(configfile, "geral", "url_ws")))
                Dim pws As String = Trim(decifrar(INIRead(configfile, "geral", "contrachave_ws")))
                Dim params As String = "?chave=" & Trim(decifrar(INIRead(configfile, "geral", "chave_ws"))) & "&chavepropria=" & Trim(decifrar(INIRead(configfile, "geral", "chavepropria_ws")))
                Dim webClient As New System.Net.WebClient
                Dim result As String = webClient.DownloadString(urlws & params)
                Dim a1 As Integer = InStr(result, "contraChave")
                Dim a2 As Integer = InStr(result, "retorno")
                Dim a3 As Integer = InStr(result, "error")
                ' The +9 skips the seven letters of "retorno" plus the closing quote and colon,
                ' landing on the value; e.g. "retorno":false yields "false".
                If Trim(LCase(Mid(result, a2 + 9, 5))) = "false" Then
                    Dim a4 = InStr(a3, result, "]")
                    ' The error text starts 9 characters after "error" and stops before the quote
                    ' preceding "]". Example: "error":["abc"] puts a at a3+9 and "]" at a3+13, so
                    ' the length is 13 - 10 = 3 and the text is "abc".
                    If (a4 - a3 - 10) > 0 Then
                        MsgBox(Mid(result, a3 + 9, a4 - a3 - 10))
                        If modo <> "desenv" Then
                            acessar = False
                            Exit Function
                        End If
                    Else
                        MsgBox("Erro na validação!")
                        If modo <> "desenv" Then
                            acessar = False
                            Exit Function
                        End If
                    End If
                Else
                    Dim a4 = InStr(a1, result, ",")
                    ' The value starts 14 characters after "contraChave" and the length stops
                    ' before its closing quote. Example: "contraChave":"ABC", puts the comma at
                    ' a1+18, so the length is 3 and the text is "ABC". It must equal the decrypted
                    ' contrachave_ws.
                    If Mid(result, a1 + 14, a4 - a1 - 15) <> pws Then
                        MsgBox("Erro de Parâmetros de Webservice.")
                        If modo <> "desenv" Then
                            acessar = False
                            Exit Function
                        End If
                    End If
                End If
                acessar = True
                Exit Function
            Catch ex As Exception
                MsgBox("Erro de comunicação: " & ex.Message)
                If modo <> "desenv" Then
                    acessar = False
                    Exit Function
                End If
            End Try
        End If
        Dim dom As String = Trim(INIRead(pastaprojeto & "\configs\config_geral.ini", "geral", "dominio_ad"))
        If dom <> "" Then
            Try
                acessar = AutenticarUsuario(dom, textbox1.Text, Textbox2.Text)
            Catch ex As Exception
                acessar = False
            End Try
        Else
            acessar = False
        End If
    End Function
    ''' <summary>
    ''' Binds to LDAP with the given credentials; reading NativeObject forces the bind, so wrong
    ''' credentials throw and return False. It then confirms the account exists by its
    ''' SAMAccountName. An empty domain falls back to the current user's domain.
    ''' </summary>
    Public Function AutenticarUsuario(Dom As String, usu As String, pwd As String) As Boolean
        Dim Path As String = "LDAP://"
        If Dom = "" Then
            Dom = Environment.UserDomainName
        End If
        Dim DomainUserDirEntry As DirectoryEntry = New DirectoryEntry(Path & Dom, usu, pwd)
        Try
            Dim nativeObject As Object = DomainUserDirEntry.NativeObject
            Dim adSearcher = New DirectorySearcher(DomainUserDirEntry)
            adSearcher.Filter = "(SAMAccountName=" & usu & ")"
            'linha acima - busca dentro do AD do usuario, com o login digitado.
            adSearcher.PropertiesToLoad.Add("cn")
            Dim searchResult As SearchResult = adSearcher.FindOne()
            If searchResult Is Nothing Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox("Erro AD: " & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Doubles single quotes so text can sit inside a SQL string literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function sqltxt(ByVal txt As String) As String
        Return Replace(txt, "'", "''")
    End Function
    ''' <summary>
    ''' Tries each login path in turn; any success opens admin and ends the process, so the final
    ''' message is reached only when all of them fail. m records the stage (1, 2, 3, 31, 34, 4) for
    ''' the error message.
    ''' </summary>
    Public Sub valida()
        Dim flqu As Boolean = True
        Dim m As Integer = 0
        ' usite is cleared so that only the online serial path below can set it.
        usite = False
        Try
            Dim dbPath As String
            Dim cond As Boolean
            m = 1
            cond = acessar()
            ' The directory path grants full rights only when dominio_ad is configured; a web
            ' service success without a domain just carries cond into the online stage.
            If Trim(INIRead(pastaprojeto & "\configs\config_geral.ini", "geral", "dominio_ad")) <> "" Then
                If cond Then
                    GlobalVariables.pot = "S"
                    GlobalVariables.lerbase = "S"
                    xadm = "S"
                    modo = "desenv"
                    usuariosite = True
                    GlobalVariables.LoginName = textbox1.Text
                    Me.Hide()
                    Dim l As New admin
                    l.ShowDialog()
                    End
                End If
            End If
            m = 2
            Dim tp As String = ""
            Dim config2 As String = ""
            Dim sqlteste2 As String = ""
            Dim conteste2 As String = ""

            ' With a local user.db, the database type defaults to sqlite and the table to
            ' UserFenraVel.
            If IO.File.Exists(pastaprojeto & "\user.db") And config2 = "" Then
                sqlu = "UserFenraVel"
                dbPath = pastaprojeto & "\user.db"
                config2 = "Provider=SQLite; Data Source =" & dbPath & ";Version=3;"
                tp = "sqlite"
            End If

            m = 3

            sPath1 = pastaprojeto & "\configs\config1.ini"
            ' config1.ini may supply an encrypted custom query and connection; a custom query can
            ' use #login# and #senha# placeholders.
            sqlteste2 = decifrar(INIRead(sPath1, "section", "queryu"))
            conteste2 = Trim(decifrar(INIRead(sPath1, "section", "conexaou")))
            m = 31
            ' The default query accepts the login as typed, lowercase or uppercase, each plain or
            ' passed through cifrar, and the trimmed password plain or through cifrar. Example:
            ' "Ana" tries Ana, ana, ANA and their cifrar forms.
            If Trim(sqlteste2) = "" Or INIRead(sPath1, "section", "conexaou") = "" Then
                sqlteste2 = "Select * from " & sqlu & " where ((usuario='" & sqltxt(textbox1.Text) & "' or usuario='" & sqltxt(cifrar(textbox1.Text)) & "') or (usuario='" & sqltxt(LCase(textbox1.Text)) & "' or usuario='" & sqltxt(cifrar(LCase(textbox1.Text))) & "')" & " or (usuario='" & sqltxt(UCase(textbox1.Text)) & "' or usuario='" & sqltxt(cifrar(UCase(textbox1.Text))) & "'))" & " and (senha='" & sqltxt(cifrar(Trim(Textbox2.Text))) & "' or senha='" & sqltxt(Trim(Textbox2.Text)) & "')"
            End If
            m = 34
            ' Without its own connection, the one prepared by splash_Load is used. The type comes
            ' from tipo_stringODBC only when the global conexaou is set; with no connection at
            ' all, sqlite is used.
            If conteste2 = "" Then
                conteste2 = xstring
            End If
            If conteste2 <> "" Then
                xstring = conteste2
                If conexaou <> "" Then
                    Dim tipox As String = acha_tipoc(INIRead(sPath1, "section", "tipo_stringODBC", ""))
                    If tipox <> "" Then
                        tp = tipox
                    End If
                End If
            Else
                tp = "sqlite"
            End If
            ' If no connection can be opened, this stage is skipped and the online serial check
            ' runs next.
            Dim co2 As Object = oconexao(xstring, tp, tp, "", "splash")
            If Not co2 Is Nothing Then
                sqlteste2 = Replace(sqlteste2, "#login#", sqltxt(textbox1.Text))
                sqlteste2 = Replace(sqlteste2, "#senha#", sqltxt(Textbox2.Text))
                Dim dr As Object = Nothing
                Try
                    dr = ExecutaSQLDataReader(sqlteste2, xstring, tp, False, co2)
                    ' Only the first matching row counts. potimizacao "sim" or "S" gives desenv
                    ' mode, otherwise cliente; somenteorca and congelado set profile flags. A
                    ' missing column throws inside the inner Try and skips the flags after it.
                    If dr.Read Then
                        Try
                            xadm = snull(dr("potimizacao"))
                            If xadm = "sim" Then xadm = "S"
                            If Trim(xadm) <> "S" Then
                                modo = "cliente"
                            Else
                                modo = "desenv"
                            End If
                            If snull(dr("somenteorca")) = "S" Then
                                perfildesenv = True
                            End If
                            If IIf(IsDBNull(dr("congelado")), "N", dr("congelado")) = "S" Then
                                mmaster = True
                            End If
                            usuariosite = False
                        Catch ex As Exception
                        End Try
                        GlobalVariables.lerbase = Trim(IIf(IsDBNull(dr("lerbase").ToString), "", dr("lerbase").ToString))
                        ' pot is taken from the second column by position, whatever its name.
                        GlobalVariables.pot = Trim(IIf(IsDBNull(dr(1)), "", dr(1)))
                        Try
                            ' exportar = "S" turns off export and dashboard export on the main
                            ' form.
                            If snull(dr("exportar")) = "S" Then
                                nform.exportar = False
                                nform.exportardashb = False
                            End If
                        Catch ex As Exception
                        End Try
                        dr.Close()
                        co2.close()
                        Me.Visible = False
                        GlobalVariables.LoginName = textbox1.Text
                        llogin = textbox1.Text
                        ' The typed credentials are stored globally before the password policy
                        ' check and before admin opens.
                        ssenha = Textbox2.Text
                        Call primacesso()
                        Dim l As New admin
                        l.ShowDialog()
                        End
                    End If
                Catch ex As Exception
                Finally
                    If Not dr Is Nothing Then dr.Close()
                    co2.close()
                End Try
            End If
            If flqu = True Or cond = True Then
                m = 4
                Try
                    Dim computador1 As String = fnc_RetiraAcentos(System.Net.Dns.GetHostName().ToString)
                    ' Picks the license file in the same order as splash_Load, to recover the
                    ' stored serial.
                    Dim licfile2 As String = pastaprojeto & "\wclst.dll"
                    If Not IO.File.Exists(licfile2) Then
                        licfile2 = pastaprojeto & "\wclst_" & computador1 & ".dll"
                    End If
                    If Not IO.File.Exists(licfile2) Then
                        licfile2 = pastaprojeto & "\wclst.dll"
                    End If
                    Dim Fs As FileStream
                    Dim Reader As StreamReader
                    Dim serial4 As String = ""
                    Dim serial As String = ""
                    If IO.File.Exists(licfile2) Then
                        Fs = New FileStream(licfile2, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        Reader = New StreamReader(Fs)
                        dtult = decifrar(Reader.ReadLine)
                        If InStr(dtult, "<BR>") > 0 Then
                            Dim d1 As String() = Split(dtult, "<BR>")
                            dtult = d1(0)
                            dtorig = decifrar(d1(1))
                            serial = decifrar(d1(2))
                        Else
                            If Not Reader.EndOfStream Then dtorig = decifrar(Reader.ReadLine)
                            If Not Reader.EndOfStream Then serial = decifrar(Reader.ReadLine)
                        End If
                        Reader.Close()
                        ' A serial with "//" parts uses the decrypted second part, or a non-empty
                        ' third part when one exists, e.g. "A//B//C" gives "C"; without "//" the
                        ' whole serial is used.
                        If Trim(serial) <> "" And InStr(serial, "//") > 0 Then
                            Dim stringSeparators() As String = {"//"}
                            Dim result As String() = serial.Split(stringSeparators, StringSplitOptions.None)
                            Dim serial2 As String = Trim(result(0))
                            serial4 = decifrar(Trim(result(1)))
                            If result.Length >= 3 Then
                                If result(2) <> "" Then
                                    serial4 = Trim(result(2))
                                End If
                            End If
                        Else
                            serial4 = serial
                        End If
                        Dim c As String
                        c = ""
                        Dim url5x As String = "https://www.licencas.example/biweb/serial.aspx"
                        ' Posts the typed login, password and the decrypted serial part as form
                        ' fields to the licensing service.
                        Dim objReq5x As String = "param1=" & textbox1.Text & "&param2=" & Textbox2.Text & "&param3=" & Trim(decifrar(serial4)) & "&param4=" & "fenravel"
                        Dim webclient = New System.Net.WebClient()
                        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
                        webclient.Headers(System.Net.HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                        Try
                            c = webclient.UploadString(url5x, objReq5x)
                            If c Is Nothing Then
                                MsgBox("Erro ao validar!")
                                Exit Sub
                            End If
                        Catch ex As Exception
                            MsgBox("Erro ao conectar para validação: " & ex.Message)
                        End Try
                        ' A reply counts as success when it contains "Thread" or "<!DOC" and does
                        ' not start with "falso"; the user then gets full rights.
                        Dim p5 As Integer = InStr(c, "Thread")
                        If p5 = 0 Then p5 = InStr(c, "<!DOC")
                        If p5 > 0 AndAlso Trim(Mid(c, 1, 5)) <> "falso" Then
                            GlobalVariables.pot = "S"
                            usite = True
                            xadm = "S"
                            modo = "desenv"
                            modo = "desenv"
                            usuariosite = True
                            GlobalVariables.LoginName = textbox1.Text
                            Me.Hide()
                            Call primacesso()
                            Dim l As New admin
                            l.ShowDialog()
                            End
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
            ' Reached only when no path above opened admin.
            MsgBox("Usuario ou senha inválidos!", MsgBoxStyle.Information, "")
            textbox1.Focus()
        Catch ex As Exception
            MsgBox("Erro ao validar: " & m & "//" & ex.Message)
        End Try
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        End
    End Sub
    Private Sub SimpleButton1_Click_1(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        valida()
    End Sub
    ''' <summary>
    ''' Enforces password changes from config1.ini. With primeiroacesso "True", dprim_&lt;login&gt;
    ''' holds the first access date: an empty value asks for a change, and the admin login is forced
    ''' to change once 7 days have passed. Otherwise the remaining days are shown, e.g. a first
    ''' access 3 days ago gives 7 - 3 = 4. Without that flag, &lt;login&gt;_dlogin is a password
    ''' expiry date.
    ''' </summary>
    Public Sub primacesso()
        sPath1 = pastaprojeto & "\configs\config1.ini"
        If Trim(INIRead(sPath1, "Section", "primeiroacesso")) = "True" Then
            Dim pri As String = Trim(INIRead(sPath1, "section", "dprim_" & Me.textbox1.Text))
            If pri = "" Then
                If MsgBox("Primeiro Acesso ao sistema. É necessário alterar sua senha." & Chr(13) & "Clique em OK para alterar agora." & Chr(13) & "- você tem 7 dias para alterar sua senha.", MsgBoxStyle.OkOnly, ambi) = MsgBoxResult.Ok Then
                    Dim p As New form_usernew
                    ' Tag "primeiro" opens the user editor limited to changing the current user's
                    ' own password; the list, delete and extra options are hidden.
                    p.Tag = "primeiro"
                    p.text2.Text = Me.textbox1.Text
                    p.text2.Enabled = False
                    p.ComboBox1.Visible = False
                    p.list6.Visible = False
                    p.Label3.Visible = False
                    p.ExcluirToolStripMenuItem.Visible = False
                    p.CheckBox3.Visible = False
                    p.ShowDialog()
                Else
                    If DateDiff("d", CDate(pri), Now) >= 7 And Trim(LCase(GlobalVariables.LoginName)) = "admin" Then
                        Dim dt As String = acha_idioma("É necessário alterar sua senha e usuário agora.")
                        XtraMessageBox.Show(dt, ambi)
                        ' The "sair" tag and "primm" mode force the change; the program ends when
                        ' the dialog closes.
                        form_usernew.SairToolStripMenuItem1.Tag = "sair"
                        form_usernew.Tag = "primm"
                        form_usernew.ShowDialog()
                        End
                    Else
                        Dim dt As String = acha_idioma("Primeiro Acesso ao sistema. É necessário alterar sua senha e usuário.") & Chr(13) & acha_idioma("Clique em OK para alterar agora.") & Chr(13) & acha_idioma("- você tem ") & CStr(7 - DateDiff("d", CDate(pri), Now)) & acha_idioma(" dia(s) para alterar sua senha e usuário.")
                        If XtraMessageBox.Show(dt, ambi, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                            form_usernew.Tag = "primm"
                            form_usernew.ShowDialog()
                        End If
                    End If
                End If
            Else
                Dim val As String = Trim(INIRead(sPath1, "section", GlobalVariables.LoginName & "_dlogin"))
                If Trim(val) <> "" And IsDate(val) Then
                    ' A past expiry date forces a change; fewer than 10 days left only offers one.
                    ' Example: 4 days left shows "faltam 4 dia(s)".
                    If Now > CDate(val) Then
                        Dim dt1 As String = acha_idioma("É necessário alterar sua senha agora.")
                        XtraMessageBox.Show(dt1, ambi)
                        form_usernew.SairToolStripMenuItem1.Tag = "sair"
                        form_usernew.Tag = "primm"
                        form_usernew.ShowDialog()
                    ElseIf DateDiff("d", Now, CDate(val)) < 10 Then
                        If XtraMessageBox.Show(acha_idioma("Atenção, faltam ") & DateDiff("d", Now, CDate(val)) & acha_idioma(" dia(s) para expirar sua senha. Clique em OK para alterar agora."), ambi, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                            form_usernew.Tag = "primm"
                            form_usernew.ShowDialog()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts a value to text. If CStr fails, for example on DBNull, it returns Nothing, or "0"
    ''' when tipo is "num".
    ''' </summary>
    Public Function snull(ByVal txt As Object, Optional tipo As String = "") As String
        Dim valor As String
        Try
            valor = CStr(txt)
        Catch ex As Exception
            valor = Nothing
            If tipo = "num" Then valor = 0
        End Try
        Return valor
    End Function
    ''' <summary>
    ''' Moves data from the older databases into SQLite files copied from templates. user.db is
    ''' created only when both user_novo.db and menu_novo.db exist. Each successful conversion
    ''' renames the old .mdb to *_old.mdb, so it is not converted again on later runs.
    ''' </summary>
    Sub verifica_sqlite()
        If Not IO.File.Exists(pastaprojeto & "\auditoria.db") AndAlso IO.File.Exists(pastaprojeto & "\auditoria_novo.db") Then
            IO.File.Copy(pastaprojeto & "\auditoria_novo.db", pastaprojeto & "\auditoria.db")
        End If
        If Not IO.File.Exists(pastaprojeto & "\user.db") And IO.File.Exists(pastaprojeto & "\menu_novo.db") Then
            If IO.File.Exists(pastaprojeto & "\user_novo.db") Then
                IO.File.Copy(pastaprojeto & "\user_novo.db", pastaprojeto & "\user.db")
                If converter(pastaprojeto & "\user.db", "userFenraVel", "user", conexaou) = True Then IO.File.Move(pastaprojeto & "\user.mdb", pastaprojeto & "\user_old.mdb")
            End If
        End If
        If Not IO.File.Exists(pastaprojeto & "\menu.db") And IO.File.Exists(pastaprojeto & "\user.db") Then
            If IO.File.Exists(pastaprojeto & "\menu_novo.db") Then
                IO.File.Copy(pastaprojeto & "\menu_novo.db", pastaprojeto & "\menu.db")
                ' The menu source comes from conexaomenu, or else an Access connection to
                ' menu.mdb: the ACE provider on 64-bit Windows, Jet on 32-bit.
                Dim conexao As String = INIRead(sPath1, "section", "conexaomenu")
                If Trim(conexao) = "" Then
                    Dim arqb As String = pastaprojeto & "\menu.mdb"
                    If LCase(Environment.Is64BitOperatingSystem) = "true" Then
                        conexao = "Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=<MENU_DB_PASSWORD>;Data Source=" & arqb
                    Else
                        conexao = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=<MENU_DB_PASSWORD>;Data Source=" & arqb
                    End If
                End If
                If converter(pastaprojeto & "\menu.db", "projetos", "menu", conexao) Then
                    IO.File.Move(pastaprojeto & "\menu.mdb", pastaprojeto & "\menu_old.mdb")
                    ' After the menu converts, the globals switch to the SQLite user.db for the
                    ' rest of the session.
                    sqlu = "UserFenraVel"
                    conexaou = "Provider=SQLite; Data Source =" & pastaprojeto & "\user.db;Version=3;"
                    tipou = "sqlite"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads every row of tabela through form1.ExecutaSQLDataTable, using the source connection
    ''' string, and inserts them into the SQLite file at path. Statements are joined with ";" and
    ''' run every 500 rows, with the remainder at the end. Example: 1200 rows run at 500 and 1000,
    ''' then 200 at the end. Every value is written as a quoted string. Returns True on success,
    ''' including zero rows; a missing file gives False. On any error, the target file is deleted
    ''' and the failure logged, so the next run copies the template again.
    ''' </summary>
    Public Function converter(path As String, tabela As String, banco As String, conexao As String) As Boolean
        Dim Result1 As Boolean = False
        If IO.File.Exists(path) Then
            Try
                Dim conuser = "Provider=SQLite; Data Source =" & path & ";Version=3;"
                Dim tuser = "oledb"
                Dim sql = "Select * from " & tabela
                Dim con23 As UniConnection = New Devart.Data.Universal.UniConnection(conuser)
                Dim cmd23 As UniCommand = New Devart.Data.Universal.UniCommand
                cmd23.Connection = con23
                ' The source query is passed in a TextBox, since that is what ExecutaSQLDataTable
                ' takes.
                Dim textbox As New TextBox
                textbox.Text = sql
                Dim dt As DataTable = form1.ExecutaSQLDataTable(textbox, conexao, tuser)
                Dim listcols As String = ""
                For c As Integer = 0 To dt.Columns.Count - 1
                    If listcols <> "" Then listcols = listcols & ","
                    listcols = listcols & "'" & dt.Columns(c).ColumnName & "'"
                Next
                Dim listasql As String = ""
                Dim p As Integer = 0
                For l As Integer = 0 To dt.Rows.Count - 1
                    listasql = listasql & ";" & "Insert into " & tabela & " (" & listcols & ") values ("
                    For col As Integer = 0 To dt.Columns.Count - 1
                        If listasql <> "" And col > 0 Then listasql = listasql & ","
                        listasql = listasql & "'" & Replace(snull(dt.Rows(l).Item(col)), "'", "''") & "'"
                    Next
                    listasql = listasql & ")"
                    p = p + 1
                    ' The SQLite connection opens with the first row, so a table with no rows
                    ' never opens it.
                    If l = 0 Then con23.Open()
                    If p / 500 = Int(p / 500) Then
                        cmd23.CommandText = listasql
                        cmd23.ExecuteNonQuery()
                        listasql = ""
                    End If
                Next
                If Trim(listasql) <> "" Then
                    cmd23.CommandText = listasql
                    cmd23.ExecuteNonQuery()
                    con23.Close()
                End If
                Result1 = True
            Catch ex As Exception
                IO.File.Delete(path)
                grava_log("falha ao converter banco: ", ex.Message)
            End Try
        End If
        Return Result1
    End Function

    ''' <summary>
    ''' Enter in the password box submits the login, the same as the OK button.
    ''' </summary>
    Private Sub Textbox2_KeyDown(sender As Object, e As KeyEventArgs) Handles Textbox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            valida()
        End If
    End Sub
End Class
