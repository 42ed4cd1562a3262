' Runs the start-up of the main window once, when the form is first shown. It splits the
' slash-separated command line into the mode, the project, the folders and a set of key=value
' switches. It checks a licence file kept beside the project against the clock and the "tipo" key
' of config1.ini. It then reads the project INI to size the window, choose the menus, pick the
' user-table connection and, if configured, run a login. Module-level state such as projeto,
' pastaprojeto, spath, modo, commandline and la2 is set early and read by every later step, so the
' order of steps matters. The criacubo, args and enviaemail switches do their single job and then
' stop the process or close the window.
Imports DevExpress.Charts.Native
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Text
Imports System.Data.Common
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports System.Math

Partial Public Class form1

    Inherits Form

    ''' <summary>
    ''' The local pc is a progress marker. It is moved forward through the start-up and shown as
    ''' "Erro(1a): pc/message" by the inner Catch, so a failure can be located by the last value it
    ''' reached.
    ''' </summary>
    Private Sub Form1_shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim cprojeto As String
        cprojeto = ""

        ' Command() returns only the text after the executable name, and each "/" starts a new
        ' segment. For example, "desenv/Vendas/menu" splits into la(0)="desenv", la(1)="Vendas"
        ' and la(2)="menu". The same split is reused below as la2 and la3, and its segment 0
        ' becomes modo.
        commandline = Command()
        ' verificar "/pastaprojeto="
        Dim la = Split(commandline, "/")
        For x1 = 0 To UBound(la)
            If InStr(LCase(la(x1)), "pastaprojeto=") > 0 Then
                ' The value is the text between the first and second "=" of the segment, so a
                ' folder path containing "=" would be cut short. The key match ignores case, but
                ' the value keeps its original case.
                cprojeto = Split(la(x1), "=")(1)
            End If
            If InStr(LCase(la(x1)), "caminhocubo=") > 0 Then
                ' Mid from position 13 skips the 12 characters of "caminhocubo=". This works only
                ' when the key starts the segment: "caminhocubo=D:\Cubos" gives "D:\Cubos".
                caminhocubo = Mid(la(x1), 13)
            End If
        Next
        ' This runs before the pastaprojeto override below, so the default cube folder is built
        ' from the value pastaprojeto held on entry.
        If Trim(caminhocubo) = "" Then
            caminhocubo = pastaprojeto + "\" + "BI"
        End If
        If Trim(cprojeto) <> "" Then
            pastaprojeto = cprojeto
        End If
        Dim strExeFilePath = System.Reflection.Assembly.GetExecutingAssembly().Location
        Dim strRunningPath = Path.GetDirectoryName(strExeFilePath)
        ' Setting the current directory to the executable's folder makes every relative path used
        ' later resolve there, whatever folder the program was launched from.
        Directory.SetCurrentDirectory(strRunningPath)

        ' When VerificaInstancia returns True, start-up waits five seconds before it goes on.
        If VerificaInstancia() Then
            Sleep(5000)
        End If

        ' The navigation panel is moved onto the form and kept on top but stays hidden. It is
        ' shown at the end of loading only in "desenv" mode.
        pnNavBar.Visible = False
        pnNavBar.Parent = Me
        pnNavBar.BringToFront()

        AddHandler lbNavBar.MouseUp, AddressOf Navbar_MouseUp
        AddHandler lbNavBar.MouseMove, AddressOf Navbar_MouseMove
        AddHandler lbNavBar.MouseDown, AddressOf Navbar_MouseDown


        ' The tab control stays hidden while the tabs are built and is shown again just after the
        ' splash screen closes.
        TabControl1.Visible = False

        Dim pc = 0
        Dim la2 = Split(commandline, "/")
        ' The second segment is the project name. With an empty command line, projeto keeps the
        ' value it had on entry, and pasta starts equal to it until the "pasta" key is read later.
        If UBound(la2) >= 1 And commandline <> "" Then projeto = la2(1)
        pasta = projeto
        spath1 = pastaprojeto + "\Configs\" + "config_" + projeto + ".ini"

        ' spath is derived again from pconfig after projeto changes (at the "pc = 1" step and
        ' inside the main Try), because it depends on the current project.
        spath = pconfig()
        idiomam()

        ' The splash screen stays up during the whole load. It is hidden only around the login
        ' dialog and closed after both Try blocks finish.
        Dim th = New SplashScreen
        th.Show()
        Dim autoLOG = False

        Dim tcp = CreateParams

        Try

            ' Clears the 50 by 5 cenario grid so that no scenario text from an earlier project
            ' stays in it.
            For g = 0 To 49
                For i = 0 To 4
                    cenario(g, i) = ""
                Next
            Next
            ' The host name is passed through fnc_RetiraAcentos. A server_lic value in config1.ini
            ' replaces it only for choosing the licence file name on the next lines.
            serial = fnc_RetiraAcentos(Dns.GetHostName.ToString)

            Dim spath2 = pastaprojeto + "\Configs\" + "config_" + projeto + ".dll"
            Dim spath3 = pastaprojeto + "\Configs\" + "config1.ini"
            Dim spath3dll = spath3

            spath3 = pastaprojeto + "\Configs\" + "config1.ini"
            spath3dll = spath3

            Dim servlic = INIRead(spath3, "section", "server_lic", "", False, False)
            If Trim(servlic) <> "" Then
                serial = servlic
            End If

            ' The licence file is looked for as wclst.dll, then as wclst_<serial>.dll. If neither
            ' exists, spath4 falls back to wclst.dll, and the later File.Exists checks decide
            ' whether it is read. For example, with serial "PC01" and only wclst_PC01.dll present,
            ' spath4 ends on that file.
            Dim spath4 = pastaprojeto + "\wclst.dll"
            If Not IO.File.Exists(spath4) Then spath4 = pastaprojeto + "\wclst_" + serial + ".dll"
            If Not IO.File.Exists(spath4) Then spath4 = pastaprojeto + "\wclst.dll"

            pc = 8
            Dim ssslic2 = ""

            ' serial is reset to the local host name after the file choice, so the server_lic
            ' override does not reach comput or the registration dialog.
            serial = fnc_RetiraAcentos(Dns.GetHostName.ToString)
            comput = serial
            Dim before1 = IO.File.Exists(pastaprojeto + "\Configs\" + "config_" + projeto + ".ini")

            Dim lic1 = ""
            Try
                Dim fs4 As FileStream

                ' The file holds, in order, the last-use date, the origin date and the licence
                ' string, each passed through decifrar. They are stored either as three lines or
                ' as one line whose decoded text separates them with "<BR>". In the one-line form,
                ' the second and third pieces are passed through decifrar a second time.
                If IO.File.Exists(spath4) Then
                    fs4 = New FileStream(spath4, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Dim sr4 As New StreamReader(fs4)
                    dtult = decifrar(sr4.ReadLine())
                    If InStr(dtult, "<BR>") > 0 Then
                        Dim ls = Split(dtult, "<BR>")
                        dtult = ls(0)
                        dtorig = decifrar(ls(1))
                        ssslic2 = decifrar(ls(2))
                    Else
                        If Not sr4.EndOfStream Then dtorig = decifrar(sr4.ReadLine())
                        If Not sr4.EndOfStream Then ssslic2 = decifrar(sr4.ReadLine())
                    End If

                    sr4.Close()
                    ' The read is logged only when the project INI has serial = "sim".
                    If INIRead(spath, projeto, "serial", "", False, False) = "sim" Then
                        grava_logs(acha_idioma("Inicio: ", Nothing) + spath4, dtorig, ssslic2, "")
                    End If
                End If

                ' A missing or unparseable last-use value is treated as the current moment, so the
                ' clock check below cannot fail on it.
                If Not IsDate(dtult) Then
                    dtult = Now()
                End If
                ' r.  Se definido o tipo t ou dt, irá checar o último uso e a data corrente, para verificar se o delta de utilização é menor que o das opções
                Try
                    ' If today is earlier than the stored last-use date, the process stops with
                    ' End. A CDate failure is swallowed by the empty Catch, and start-up goes on.
                    If Now.Date < CDate(dtult).Date Then
                        XtraMessageBox.Show(acha_idioma("Data não pode ser inferior ao último acesso!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                    End If
                Catch ex As Exception

                End Try

                ' s  const d : Disparar Mensagem de Data Expiração
                '      const dt : Disparar Mensagem de Expiração das primeiras 30 dias
                If Trim(ssslic2) <> "" And InStr(ssslic2, "//") > 0 Then
                    ' The split point is the first "//", or the next "//" after it if there is
                    ' one. For "AB//CD//EF", posc1 = 3 and posc2 = 7, so lic1 = decifrar("EF"). A
                    ' string with no "//" is used whole as lic1.
                    Dim posc1 = InStr(ssslic2, "//")
                    Dim posc2 = InStr(posc1 + 1, ssslic2, "//")
                    If posc2 > 0 Then
                        posc1 = posc2
                    End If
                    Dim sserial = Trim(Mid(ssslic2, 1, posc1 - 1))
                    lic1 = Trim(decifrar(Mid(ssslic2, posc1 + 2)))
                Else
                    lic1 = ssslic2
                End If

                ' With no origin date, the trial window is counted as 30 days from now.
                If Trim(dtorig) = "" Then dtorig = Now().AddDays(30)

                ' Apenas sem validação
                If Now() > CDate(dtorig) And INIRead(spath3, "section", "tipo", "", False, False) = "dt" Then
                    XtraMessageBox.Show(acha_idioma("Cópia DEMO expirada, contate o seu distribuidor!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
                End If

                ' Quando está para expirar e existe validação
                Dim vv As Boolean

                vv = False

                ' This runs when a "dt" copy has 20 days or fewer left. For example, an origin 12
                ' days ahead gives DateDiff = 12, which passes the test and shows "expirar em 12
                ' dias". FileMode.Create truncates the licence file, so it is rewritten with the
                ' current time as the new last use.
                If DateDiff(DateInterval.Day, Now, CDate(dtorig)) <= 20 And INIRead(spath3, "section", "tipo", "", False, False) = "dt" Then

                    ' Apenas quando está para expirar e existe validação
                    fs4 = New FileStream(spath4, FileMode.Create, FileAccess.Write, FileShare.Read)
                    Dim sw4 As New StreamWriter(fs4)
                    sw4.WriteLine(cifrar(CStr(Now())))
                    If Trim(dtorig) = "" Then
                        sw4.WriteLine(cifrar(CStr(CDate(dtult).AddDays(30))))
                        dtorig = Now().AddDays(30)
                    Else
                        sw4.WriteLine(cifrar(dtorig))
                    End If

                    XtraMessageBox.Show(acha_idioma("Sua cópia DEMO vai expirar em " + CStr(DateDiff(DateInterval.Day, Now, CDate(dtorig))) + " dias, ative agora!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    vv = True
                    form_serial.Label5.Text = acha_idioma("Sua cópia DEMO vai expirar em " + CStr(DateDiff(DateInterval.Day, Now, CDate(dtorig))) + " dias, ative agora!", Nothing)
                    sw4.WriteLine(ssslic2)
                    sw4.Close()

                    ' Quando está para expirar e não existe serial ou é demo
                ElseIf Trim(serial) = "" Or Trim(ssslic2) = "" Then
                    fs4 = New FileStream(spath4, FileMode.Create, FileAccess.Write, FileShare.Read)
                    Dim sw4 As New StreamWriter(fs4)
                    sw4.WriteLine(cifrar(CStr(Now())))
                    If Trim(dtorig) = "" Then
                        sw4.WriteLine(cifrar(CStr(CDate(dtult).AddDays(30))))
                        dtorig = Now().AddDays(30)
                    Else
                        sw4.WriteLine(cifrar(dtorig))
                    End If
                    If (XtraMessageBox.Show(acha_idioma("Atenção, você tem", Nothing) + " " + CStr(DateDiff(DateInterval.Day, Now, CDate(dtorig))) + " " + acha_idioma("dias para registrar o BI, deseja validar agora?", Nothing), projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                        form_serial.Label5.Text = acha_idioma("Atenção, você tem", Nothing) + " " + CStr(DateDiff(DateInterval.Day, Now, CDate(dtorig))) + " " + acha_idioma("dias para registrar o BI", Nothing)
                        vv = True

                    End If
                    ' Once the origin date has passed, the registration dialog is forced even if
                    ' the user answered No, and its message label is cleared.
                    If DateDiff(DateInterval.Day, Now, CDate(dtorig)) < 0 Then
                        vv = True
                        form_serial.Label5.Text = ""
                    End If
                    ' form_serial.serial1 is read back after the dialog. An empty result means it
                    ' was cancelled. "falso" means the credentials were rejected. "-3" means the
                    ' validation connection failed, and the process ends. Any other text counts as
                    ' success.
                    If vv = True Then
                        form_serial.computador = serial
                        form_serial.ShowDialog()
                        ssslic2 = form_serial.serial1

                        If Trim(ssslic2) = "" Then 'Cancelou, sair do form_serial
                            XtraMessageBox.Show(acha_idioma("Validação inválida, contate o seu fabricante!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        ElseIf ssslic2 = "falso" Then
                            ssslic2 = ""
                            XtraMessageBox.Show(acha_idioma("Login ou senha inválidos, contate o fabricante!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        ElseIf ssslic2 = "-3" Then
                            ssslic2 = ""
                            XtraMessageBox.Show(acha_idioma("Conexão de validação não realizada, contate o fabricante!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        ElseIf Trim(ssslic2) <> "" Then
                            XtraMessageBox.Show(acha_idioma("Licenciamento realizado com sucesso!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            INIWrite(spath3, "section", "tipo", "cliente")
                        End If
                    End If
                    If Trim(ssslic2) <> "" And InStr(ssslic2, "//") > 0 Then
                        Dim posc1 = InStr(ssslic2, "//")
                        Dim sserial = Trim(Mid(ssslic2, 1, posc1 - 1))
                    End If

                    sw4.WriteLine(ssslic2)
                    sw4.Close()
                End If

            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString)
                Me.Close()
            End Try

            pc = 10
            ' validar WEB 
            ' s  const d : Disparar Mensagem de Data Expiração
            '      const dt : Disparar Mensagem de Expiração das primeiras 30 dias
            If Now() > CDate(dtorig) And INIRead(spath3, "section", "tipo", "", False, False) = "dt" Then
                XtraMessageBox.Show(acha_idioma("Cópia DEMO expirada, contate o seu distribuidor!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End If
            ' validaweb 
            validaweb(lic1)

            ' The filter form is prepared unless the project sets mfiltro = "True". "desenv" mode
            ' always prepares it. The same condition guards the filter loading further down.
            If Trim(INIRead(spath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then
                Form_tfiltro.StartPosition = FormStartPosition.CenterScreen

            End If

            manual_translate(Me, "tela principal")

            ' The tutorial for the main screen runs unless the project INI sets tutorial = "nao".
            If INIRead(spath, projeto, "tutorial", "", False, False) <> "nao" Then
                tutorial(MenuStrip1, "tela principal")
            End If

            idioma(Me, "tela principal")
            gtela = "tela principal,serial"


        ' Reads the keys in the project's .dll file through decifrar. When ativar_expiracao
        ' decodes to "True" and the current time is past data_expiracao, the stored text is shown
        ' and the process ends.
        If decifrar(INIRead(spath2, projeto, "ativar_expiracao", False, False, False)) = "True" Then
            If Now > CDate(decifrar(INIRead(spath2, projeto, "data_expiracao", Now, False, False))) Then
                MsgBox(decifrar(INIRead(spath2, projeto, "texto_expiracao", "Atualização requerida. Contate seu fornecedor!", False, False)))
                End
            End If

        End If
            spath3 = pastaprojeto + "\Configs\" + "config1.ini"
            ' The interface language comes from config1.ini and falls back to "PT-BR".
            ipadrao = INIRead(spath3, "section", "idioma", "PT-BR")

            ' Text that CBool cannot convert throws here. Control then jumps to the outermost
            ' Catch and skips the rest of the set-up inside it.
            perfildesenv = CBool(INIRead(spath, projeto, "perfiladm", "False", False, False))
            Dim cub = caminhocubo + "\" + projeto

            ' An existing cube folder for the project turns on vmenu, which lets a missing project
            ' be created without asking.
            If System.IO.Directory.Exists(cub) = True Then
                vmenu = True
            End If

            ' This branch handles a project whose config INI does not exist yet.
            If Not System.IO.File.Exists(pastaprojeto + "\Configs\" + "config_" + projeto + ".ini") Or autoLOG Then
                Dim pp1 = True

                ' A third command-line segment equal to "menu" also turns on vmenu.
                If UBound(la2) >= 2 And commandline <> "" Then
                    If Trim(LCase(la2(2))) = "menu" Then vmenu = True
                End If

                ' In "desenv" mode, without a cube folder, the user is asked whether to create the
                ' project. Answering No ends the process.
                If vmenu = False And modo = "desenv" And System.IO.File.Exists(pastaprojeto + "\Configs\" + "config_" + projeto + ".ini") = False Then
                    If (XtraMessageBox.Show(acha_idioma("Projeto não existente, criar agora?", Nothing), projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No) Then
                        pp1 = False
                    End If

                    If pp1 = False Then End
                End If
                ' Both timers are stopped so they cannot fire while the project dialog is open.
                If pp1 = True Or vmenu = True Then
                    Timer1.Stop()
                    Timer2.Stop()

                    project.novo()

                    project.flag1 = autoLOG
                    project.TextBox1.Text = projeto
                    project.TextBox4.Text = projeto
                    ' telacheia=sim or telacheia=nao in any segment stores "full" in the project
                    ' INI before the project dialog opens. The same switches are read again near
                    ' the end of loading.
                    For g = 0 To UBound(la2)

                        If InStr(LCase(la2(g)), "telacheia=sim") > 0 Then
                            INIWrite(spath, projeto, "full", "sim")
                        End If
                        If InStr(LCase(la2(g)), "telacheia=nao") > 0 Then
                            INIWrite(spath, projeto, "full", "nao")
                        End If

                    Next
                    project.ShowDialog()

                    If vmenu = True And modo = "desenv" Then
                        tabp = TabControl1.TabPages(TabControl1.SelectedTabPageIndex)
                        ' The layout folder name defaults to the selected index plus one: index 0
                        ' gives "Tabpage1". It is replaced by the number acha_tabn returns for the
                        ' tab text when that number is positive. A failed conversion keeps the
                        ' default.
                        Dim vff = "Tabpage" + Trim(CStr(TabControl1.SelectedTabPageIndex + 1))

                        Try
                            Dim tabnum = CInt(Trim(acha_tabn(tabp.Text)))
                            If tabnum > 0 Then
                                vff = "Tabpage" + Trim(CStr(tabnum))
                            End If
                        Catch ex As Exception

                        End Try

                        vpath = pastaprojeto + "\" + pasta + "\ini\" + vff + "\" + "layout.ini"

                        ' After criabi runs, the new item's internal name in the layout INI is set
                        ' to the project name. The SQL and timers are then loaded for it.
                        criabi(0, 0)

                        INIWrite(vpath, "bi_1", "nomeinterno", projeto)

                        carrega_sql()
                        le_timer()
                    End If

                Else
                    If Not (System.IO.File.Exists(pastaprojeto + "\Configs\" + "config_" + projeto + ".ini")) Then
                        XtraMessageBox.Show(acha_idioma("Projeto não existente.", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Close()
                    End If
                End If
                ' Auto mode writes a fixed layout for tabpage1 and copies the cube's sql.txt to
                ' bi_1.memo.
                If autoLOG = True Then
                    Dim nomeaba = ""

                    For g = 0 To UBound(la2)
                        If InStr(LCase(la2(g)), "nomeaba") > 0 Then
                            ' Mid from position 9 skips the 8 characters of "nomeaba=", so the tab
                            ' name is whatever follows it.
                            nomeaba = Mid(la2(g), 9)
                        End If
                    Next
                    If Trim(nomeaba) <> "" Then
                        INIWrite(spath, projeto, "tabpages1", nomeaba)
                    End If
                    ' With append set to False, any existing layout.ini for tabpage1 is
                    ' overwritten.
                    Dim objWriter2 As New System.IO.StreamWriter(pastaprojeto + "\" + projeto + "\ini\tabpage1\layout.ini", False)
                    objWriter2.WriteLine("[" + projeto + "]")
                    objWriter2.WriteLine("limparfil = sim")
                    objWriter2.WriteLine("limparfil_listBoxDashboardItem1 = sim")
                    objWriter2.WriteLine("limparfil_treeViewDashboardItem1 = sim")
                    objWriter2.WriteLine("[bi_1]")
                    objWriter2.WriteLine("vcheia = sim")
                    objWriter2.WriteLine("otimizar = nao")
                    objWriter2.WriteLine("bicubo = True")
                    objWriter2.WriteLine("nomeinterno = " + projeto)
                    objWriter2.WriteLine("nomevisivel = " + projeto)
                    objWriter2.WriteLine("Left = 0")
                    objWriter2.WriteLine("value = bi_1_memo")

                    objWriter2.Close()
                    If IO.File.Exists(cub + "\sql.txt") Then


                        System.IO.File.Copy(cub + "\sql.txt", pastaprojeto + "\" + projeto + "\ini\tabpage1\" + "bi_1.memo", True)
                    End If
                    ' The ajustadolt flag is written before the listing starts. The scenario list
                    ' is therefore built at most once per project, even if the listing then fails.
                    If Trim(INIRead(spath, projeto, "ajustadolt")) <> "True" Then
                        '  re.  Se configurado, irá para cada LinkTable encontrar - "s" const no nome do arquivo, e alterar o código do cenário para o relacionado na classificação.
                        INIWrite(spath, projeto, "ajustadolt", "True")

                        ' Each .lt file in the project folder becomes one line holding its bare
                        ' name. For example, "C:\P\Vendas\regiao.lt" is cut at the first "." to
                        ' "C:\P\Vendas\regiao", and the backward scan to the last "\" leaves
                        ' "regiao". A dot in a folder name would make the first cut happen early.
                        Dim fr = IO.Directory.GetFiles(pastaprojeto + "\" + projeto, "*.lt")
                        Dim spath6 = pastaprojeto + "\" + pasta + "\ini\" + tabpag() + "\bi_1_cenarios.ini"

                        Dim obj2lt As New StreamWriter(spath6, False)
                        For x = 0 To fr.Length - 1
                            Dim a1 = Trim(fr(x))
                            Dim posp1 = InStr(a1, ".")
                            a1 = Mid(a1, 1, posp1 - 1)
                            For pps = Len(a1) To 1 Step -1
                                If Mid(a1, pps, 1) = "\" Then
                                    a1 = Mid(a1, pps + 1)
                                    Exit For
                                End If
                            Next
                            obj2lt.WriteLine(a1)
                        Next

                        obj2lt.Close()

                    End If

                End If
            Else
                If autoLOG = False And Not (System.IO.File.Exists(pastaprojeto + "\Configs\" + "config_" + projeto + ".ini")) Then
                    XtraMessageBox.Show(acha_idioma("Projeto não existente.", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                End If

            End If
            ' The config path is taken again from pconfig, because projeto may have changed during
            ' project creation.
            pc = 1
            spath = pconfig()
            ' identidade = "sim" in the project INI turns on the login step.
            If Trim(INIRead(spath, projeto, "identidade", "", False, False)) = "sim" Then blogin = True

            ' The filter text runs from just after "wher=" to the next "/", or to the end of the
            ' line. For example, "a/wher=ano>2020/b" gives "ano>2020". "wher2=" and "wher3=" do
            ' not contain "wher=", so the three keys do not collide.
            If InStr(LCase(commandline), "wher=") > 0 Then
                Dim ipos1 = InStr(commandline, "wher=")
                Dim ipos2 = InStr(ipos1 + 5, commandline, "/")
                If ipos1 > 0 And ipos2 = 0 Then
                    wher = Trim(Mid(commandline, ipos1 + 5))
                Else
                    wher = Trim(Mid(commandline, ipos1 + 5, ipos2 - (ipos1 + 5)))
                End If
                ' An empty value falls back to the saved wher_conteudo. When wher_salvar is
                ' "True", the value in use is written back.
                If Trim(wher) = "" Then wher = Trim(INIRead(spath, projeto, "wher_conteudo", "", False, False))
                If Trim(INIRead(spath, projeto, "wher_salvar", "", False, False)) = "True" Then
                    INIWrite(spath, projeto, "wher_conteudo", wher, False)
                End If
            End If

            ' This is the same extraction as for wher, offset by the 6 characters of "wher2=", and
            ' it uses its own saved key.
            If InStr(LCase(commandline), "wher2=") > 0 Then
                Dim ipos1 = InStr(commandline, "wher2=")
                Dim ipos2 = InStr(ipos1 + 6, commandline, "/")
                If ipos1 > 0 And ipos2 = 0 Then
                    wher2 = Trim(Mid(commandline, ipos1 + 6))
                Else
                    wher2 = Trim(Mid(commandline, ipos1 + 6, ipos2 - (ipos1 + 6)))
                End If
                If Trim(wher2) = "" Then wher2 = Trim(INIRead(spath, projeto, "wher_conteudo2", "", False, False))
                If Trim(INIRead(spath, projeto, "wher_salvar", "", False, False)) = "True" Then
                    INIWrite(spath, projeto, "wher_conteudo2", wher2, False)
                End If
            End If

            ' This is the same extraction again for "wher3=", with its own saved key
            ' wher_conteudo3.
            If InStr(LCase(commandline), "wher3=") > 0 Then
                Dim ipos1 = InStr(commandline, "wher3=")
                Dim ipos2 = InStr(ipos1 + 6, commandline, "/")
                If ipos1 > 0 And ipos2 = 0 Then
                    wher3 = Trim(Mid(commandline, ipos1 + 6))
                Else
                    wher3 = Trim(Mid(commandline, ipos1 + 6, ipos2 - (ipos1 + 6)))
                End If
                If Trim(wher3) = "" Then wher3 = Trim(INIRead(spath, projeto, "wher_conteudo3", "", False, False))
                If Trim(INIRead(spath, projeto, "wher_salvar", "", False, False)) = "True" Then
                    INIWrite(spath, projeto, "wher_conteudo3", wher3, False)
                End If
            End If

            ' The e-mail mode turns the interactive login off. It takes the login name and version
            ' from "login…=" and "versao=" segments, starting at segment 2. Each value is the text
            ' after the first "=".
            If InStr(commandline, "enviaemail") > 0 Then

                blogin = False
                Dim ps = Split(commandline, "/")
                For xx = 2 To UBound(ps)
                    If InStr(LCase(ps(xx)), "login") > 0 Then
                        Dim vv = InStr(ps(xx), "=")
                        If vv > 0 Then
                            xlogin = Trim(Mid(ps(xx), vv + 1))
                            GlobalVariables.LoginName = xlogin

                        End If
                    End If
                    If InStr(LCase(ps(xx)), "versao=") > 0 Then
                        Dim vv = InStr(ps(xx), "=")
                        If vv > 0 Then
                            versao = Trim(Mid(ps(xx), vv + 1))

                        End If
                    End If
                Next xx

            End If
            pc = 2

            ' Connection overrides are read only when the command line has at least three
            ' segments.
            la2 = Split(commandline, "/")
            If UBound(la2) >= 2 Then
                Dim a = ""
                Dim cformato = ""

                For x1 = 0 To UBound(la2)
                    If InStr(LCase(la2(x1)), "nomeconexao") > 0 Then
                        ' Mid 13 skips "nomeconexao=" (12 characters), and Mid 12 below skips
                        ' "formatdate=" (11 characters).
                        a = Mid(la2(x1), 13)
                    End If
                    If InStr(LCase(la2(x1)), "formatdate") > 0 Then
                        cformato = Mid(la2(x1), 12)
                    End If

                Next
                If Trim(cformato) <> "" Then
                    ' Only the exact, case-sensitive values "string", "Date" and "brasileiro" are
                    ' stored as the date format.
                    If cformato = "string" Or cformato = "Date" Or cformato = "brasileiro" Then
                        INIWrite(spath, projeto, "formatdate", cformato)
                    End If

                End If
                Dim pasta1 = "" : Dim tag1 = ""

                ' With nomeconexao, the settings go to the section of that name under keys
                ' prefixed "nome_". Without it, they go to the project's section, and the database
                ' type is also passed to grava_tipobanco.
                For x = 0 To UBound(la2)

                    If Trim(a) <> "" Then
                        pasta1 = a
                        tag1 = "nome_"
                    Else
                        pasta1 = projeto
                    End If

                    ' "nomeconexao=" also contains "conexao=", so it is excluded explicitly. Mid 9
                    ' skips "conexao=". Because "/" separates segments, the value arrives with "|"
                    ' in its place, which is turned back into "/" before decifrar. The value is
                    ' stored only when it differs from the current xstring("").
                    If InStr(LCase(la2(x)), "conexao=") > 0 And InStr(LCase(la2(x)), "nomeconexao") = 0 Then

                        Dim novaconexao = decifrar(Replace(Mid(la2(x), 9), "|", "/"))

                        If Trim(xstring("")) <> Trim(novaconexao) Then
                            INIWrite(spath, pasta1, tag1 + "stringODBC", novaconexao, True)
                        End If

                    End If
                    ' Mid 11 skips "tipobanco=" (10 characters).
                    If InStr(LCase(la2(x)), "tipobanco") > 0 Then

                        Dim bpp = Mid(la2(x), 11)
                        INIWrite(spath, pasta1, "tipo_stringODBC", bpp)
                        If Trim(a) = "" Then grava_tipobanco(Trim(bpp))
                    End If

                    ' The value takes the form "name|connection". For example,
                    ' "conexaocubo=Vendas|DSN=x" writes "DSN=x" to caminhocubo\Vendas\odbc.txt. A
                    ' value with more or fewer than one "|" is ignored.
                    If InStr(LCase(la2(x)), "conexaocubo") > 0 Then
                        Dim bb = Mid(la2(x), 13)
                        Dim pp1 = InStr(bb, "/")
                        If pp1 > 0 Then bb = Mid(bb, 1, pp1 - 1)

                        Dim ls = Split(bb, "|")
                        If ls.Length = 2 Then
                            Dim pathsave = caminhocubo + "\" + Trim(ls(0)) + "\odbc.txt"

                            Dim objWriter2 As New System.IO.StreamWriter(pathsave, False, Encoding.Default)
                            objWriter2.WriteLine(Trim(ls(1)))
                            objWriter2.Close()
                        End If
                    End If

                Next

            End If


            dconexao = CBool(Trim(INIRead(spath, projeto, "dconexao", "False", False, False)))
            pc = 4
            Try
                pnNavBar.Visible = False

                spath = pconfig()
                ' The title is the caption plus the product version. When QuaviNocubo.exe exists
                ' in the project folder, the version is replaced by the file's last write date,
                ' written as the two-digit year, month and day without leading zeros. A cversao
                ' value from config1.ini is then appended after " - ".
                Me.Text = INIRead(spath, projeto, "caption", "", False, False) + acha_idioma(" Versão ", Nothing) + Application.ProductVersion
                If IO.File.Exists(pastaprojeto + "\QuaviNocubo.exe") Then
                    Dim myFileDateTime As Date
                    myFileDateTime = My.Computer.FileSystem.GetFileInfo(pastaprojeto + "\QuaviNocubo.exe").LastWriteTime.ToShortDateString
                    Me.Text = INIRead(spath, projeto, "caption", "", False, False) + " " + acha_idioma("Versão", Nothing) + " " + Mid(CStr(myFileDateTime.Year), 3, 2) + "." + CStr(myFileDateTime.Month) + "." + CStr(myFileDateTime.Day)
                    spath3 = pastaprojeto + "\Configs\" + "config1.ini"
                    Dim vs1 = INIRead(spath3, "section", "cversao", "", False, False)
                    If Trim(vs1) <> "" Then
                        Me.Text = Me.Text + " - " + vs1
                    End If
                End If

                Me.ShowInTaskbar = True

            Catch ex As Exception
                XtraMessageBox.Show(acha_idioma("Erro ao abrir-1: ", Nothing) + ex.Message)
            End Try

            dtult = Now()

            ' dtv is rebuilt empty with two text columns and one Double column, "valor".
            dtv.Rows.Clear()
            dtv.Columns.Clear()
            ' (s.	No arquivo do usuário, deverá ser criada uma variável do tipo struct, com os campos: variável, valor ¨TRUE¨ para verificação de conexão e numérico para o último valor. Esta variável irá montar uma tabela a cada verificação periódica, e estes dados devem ser utilizados para a criação do cubo.
            ' Excluída a tabela antes de cada atualização no cubo	(?)	
            dtv.Columns.Add("variavel")
            dtv.Columns.Add("variavel1")
            dtv.Columns.Add("valor", GetType(Double))

            Dim conf2 = pastaprojeto + "\user.mdb"

            ' The user table's connection comes from config1.ini. When none is set there, it falls
            ' back to a Jet database, user.mdb, in the project folder. The table name defaults to
            ' "user".
            conexaou = INIRead(spath3, "section", "conexaou", "", False, False)
            If Trim(conexaou) = "" Then
                conexaou = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source=" + conf2
            End If
            sqlu = INIRead(spath3, "section", "sqlu", "user", False, False)
            ' The user table is reached as LoginForm reaches it: config1's tipo_stringODBC, or Jet (oledb).
            tipou = IIf(InStr(conexaou, "Microsoft.Jet") > 0, "oledb", acha_tipoc(INIRead(spath3, "section", "tipo_stringODBC", "odbc", False, False)))

            ' When user.db exists, SQLite and the UserFenraVel table take precedence over the Access
            ' database and any conexaou setting.
            If IO.File.Exists(pastaprojeto + "\user.db") Then
                sqlu = "UserFenraVel"
                conf2 = pastaprojeto + "\user.db"

                conexaou = "Provider=SQLite;Data Source =" + conf2 + ";Read Uncommitted=true;Version=3;"
                tipou = "sqlite"
            End If

            Try
                Me.Left = 10
                Me.Top = 10
                Dim la3 = Split(commandline, "/")
                ' projeto and modo are taken again from the command line. modo is the text before
                ' the first "/", and the value "desenv" turns on the designer interface
                ' throughout. With no arguments, both keep their current values.
                If UBound(la3) >= 1 And commandline <> "" Then projeto = la3(1)
                If commandline <> "" Then
                    modo = la3(0)
                End If

                tabp = TabControl1.TabPages(TabControl1.SelectedTabPageIndex)

                Dim limiteg = ""
                limiteg = INIRead(spath, projeto, "limite", "", False, False)
                ' A numeric "limite" sets all six panel limits to the same whole number. For
                ' example, "12" makes each of them 12. Any other value leaves them unchanged.
                If IsNumeric(limiteg) Then
                    Nuppe = CInt(limiteg)
                    Nupanel = CInt(limiteg)
                    GNuppe = CInt(limiteg)
                    GbNuppe = CInt(limiteg)
                    GpNuppe = CInt(limiteg)
                    GGNuppe = CInt(limiteg)

                End If

                If modo = "desenv" Then
                    ToolTip1.SetToolTip(PictureBox1, "Clique para alterar imagem!")
                End If

                Try
                    ' The logo is tried in this order: logo2, logo1, logotipo_icone.png in the
                    ' project folder, then logotipo_icone.png in the subfolder move_images
                    ' returns. A load error is reported and does not stop start-up.
                    Dim logotipo1 = INIRead(spath, projeto, "logo2", "", False, False)
                    Dim subpasta = "images\"
                    If Not System.IO.File.Exists(pastaprojeto + "\images\" + logotipo1) Then
                        subpasta = move_images(logotipo1)
                    End If
                    If IO.File.Exists(pastaprojeto + "\" + subpasta + logotipo1) Then
                        PictureBox1.Load(pastaprojeto + "\" + subpasta + logotipo1)
                    Else
                        Dim logotipo11 = INIRead(spath, projeto, "logo1", "", False, False)
                        If Not System.IO.File.Exists(pastaprojeto + "\images\" + logotipo11) Then
                            subpasta = move_images(logotipo11)
                        End If
                        If IO.File.Exists(pastaprojeto + "\" + subpasta + logotipo11) Then
                            PictureBox1.Load(pastaprojeto + "\" + subpasta + logotipo11)
                        ElseIf IO.File.Exists(pastaprojeto + "\" + projeto + "\logotipo_icone.png") Then
                            PictureBox1.Load(pastaprojeto + "\" + projeto + "\logotipo_icone.png")
                        Else
                            If Not System.IO.File.Exists(pastaprojeto + "\images\logotipo_icone.png") Then
                                subpasta = move_images("logotipo_icone.png")
                            End If
                            If IO.File.Exists(pastaprojeto + "\" + subpasta + "logotipo_icone.png") Then
                                PictureBox1.Load(pastaprojeto + "\" + subpasta + "logotipo_icone.png")

                            End If

                        End If
                    End If
                Catch ex As Exception
                    MsgBox("Erro ao carregar logotipo: " + ex.Message)
                End Try

                pc = 5
                ' A numeric widthp fixes the window width and undocks the tab control to that
                ' width. Otherwise the window is 20 pixels narrower than the primary screen's
                ' working area. heightp works the same way, with a 50-pixel margin.
                widthp = INIRead(spath, projeto, "widthp", "", False, False)
                If Trim(widthp) <> "" And IsNumeric(widthp) Then
                    Me.Width = CInt(Val(widthp))
                    TableLayoutPanel1.Width = Me.Width
                    TabControl1.Dock = DockStyle.None
                    TabControl1.Width = CInt(Val(widthp))
                Else
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 20
                End If
                heightp = INIRead(spath, projeto, "heightp", "", False, False)
                If Trim(heightp) <> "" And IsNumeric(heightp) Then
                    Me.Height = CInt(Val(heightp))
                Else
                    Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 50
                End If

                pc = 6
                ' The "limpa" argument is passed only on this first progress log entry. The later
                ' entries are written without it.
                grava_log_inicial(acha_idioma("Inicio atualizacao: ", Nothing), "", Now, "limpa")
                TabControl1.Height = Me.Height - 100
                ' "desenv" widens the window by 250 pixels. Every other mode hides the designer
                ' and editing menu items.
                If modo = "desenv" Then
                    Me.Width = Me.Width + 250
                    If Trim(INIRead(spath, projeto, "agaugetemplate")) <> "True" Then
                        AtivarTemplateToolStripMenuItem1.Visible = False
                    End If
                Else
                    RenomearToolStripMenuItem.Visible = False
                    NovaToolStripMenuItem1.Visible = False
                    CorDeFundoToolStripMenuItem.Visible = False
                    EsticarToolStripMenuItem.Visible = False
                    AlinharAbasToolStripMenuItem.Visible = False
                    TransparênciaFundoToolStripMenuItem.Visible = False
                    NovaToolStripMenuItem.Visible = False
                    ExcluirToolStripMenuItem3.Visible = False
                    SincronizarWEBToolStripMenuItem.Visible = False
                    VisibilidadeToolStripMenuItem1.Visible = False
                    SuporteRemotoToolStripMenuItem.Visible = False
                    EditorDeQuerysToolStripMenuItem1.Visible = False
                    EditorDeQuerysToolStripMenuItem2.Visible = False
                    QueryBuilderToolStripMenuItem.Visible = False
                    QueryBuilderToolStripMenuItem1.Visible = False
                    QueryBuilderToolStripMenuItem.Visible = False
                    AtivarRéguaToolStripMenuItem.Visible = False
                    ExcluirToolStripMenuItem2.Visible = False
                    ExcluirToolStripMenuItem1.Visible = False
                    AtivarTemplateToolStripMenuItem1.Visible = False
                    ExcluirToolStripMenuItem.Visible = False
                    ToolStripMenuItem12.Visible = False
                    CriarVariávelToolStripMenuItem.Visible = False
                    CopiarToolStripMenuItem.Visible = False
                    CopiarToolStripMenuItem1.Visible = False

                    CopiarComponenteToolStripMenuItem.Visible = False

                    EditarToolStripMenuItem.Visible = False
                    TabControl1.Width = Me.Width - 20
                    TutoriaisGeraisToolStripMenuItem.Visible = False

                End If
                Panel1.Width = TabControl1.Width
                ' The project's folder name comes from the "pasta" key and falls back to the
                ' project name. vpathf is called after it is set.
                pasta = INIRead(spath, projeto, "pasta", "", False, False)
                If Trim(pasta) = "" Then
                    pasta = projeto
                End If
                Dim vpath2 = vpathf()

                pc = 7
                ' tdinamica = "True" shows the table-editing items, and naomostrarF5 = "True"
                ' hides the refresh item and its interval box.
                If INIRead(spath, projeto, "tdinamica", "", False, False) = "True" Then
                    EditarTabelaToolStripMenuItem.Visible = True
                    EditarEmTabelaToolStripMenuItem.Visible = True
                End If

                If INIRead(spath, projeto, "naomostrarF5", "", False, False) = "True" Then
                    AtualizarEmToolStripMenuItem.Visible = False
                    ToolStripComboBox1.Visible = False
                End If

                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                pc = 8
                ' The licence file is read again here only in the three-line form, and the clock
                ' check is repeated with the values read.
                If (IO.File.Exists(spath4)) Then
                    Dim fs4 As FileStream
                    fs4 = New FileStream(spath4, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Dim sr4 As New StreamReader(fs4)
                    dtult = decifrar(sr4.ReadLine())
                    If Not sr4.EndOfStream Then dtorig = decifrar(sr4.ReadLine())
                    If Not sr4.EndOfStream Then ssslic2 = decifrar(sr4.ReadLine())
                    sr4.Close()
                    If INIRead(spath, projeto, "serial", "", False, False) = "sim" Then
                        grava_logs(acha_idioma("Inicio: ", Nothing) + spath4, dtorig, ssslic2, "")
                    End If
                End If

                If Not IsDate(dtult) Then
                    dtult = Now()
                End If
                ' r.  Se definido o tipo t ou dt, irá checar o último uso e a data corrente, para verificar se o delta de utilização é menor que o das opções
                Try
                    If Now.Date < CDate(dtult).Date Then
                        XtraMessageBox.Show(acha_idioma("Data não pode ser inferior ao último acesso!", Nothing), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        End
                    End If
                Catch ex As Exception

                End Try

                ' The map control stays visible only when the host name equals this exact value.
                If serial <> "devhost.example" Then

                    vmapa.Visible = False

                End If

                pc = 9

                ' The args mode loads a single item without showing the window and then ends the
                ' process. This happens even when no segment yields an id.
                If InStr(commandline, "args") > 0 Then
                    For x1 = 2 To UBound(la3)

                        If InStr(la3(x1), "args") > 0 Then
                            Dim posp = InStr(la3(x1), "_")
                            If posp > 0 Then

                                Me.Hide()
                                Me.Visible = False

                                carrega_tabpages()
                                If Trim(INIRead(spath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then
                                    Form_tfiltro.Show()
                                    Form_tfiltro.carrega_filtros()
                                    Form_tfiltro.Hide()
                                End If
                                ' For a segment such as "args=3_17", posp = 7, so dll_tab = Mid(…,
                                ' 6, 1) = "3" and dll_id = "17". The tab used is index 2, because
                                ' pages count from zero.
                                dll_tab = Mid(la3(x1), 6, posp - 6)
                                dll_id = Mid(la3(x1), posp + 1)
                                Dim pos2 = (CDbl(dll_tab) - 1)

                                tabp = TabControl1.TabPages(pos2)
                            End If
                            Exit For
                        End If
                    Next
                    If dll_id <> "" Then

                        layouts("", "sim", "", "", "", "", False, "", True, "", "")
                        emcarga = False
                    End If
                    End
                End If
                ' A project icon is moved to the subfolder move_images returns and applied to both
                ' the form and the tray icon. A bad icon file is ignored.
                Dim vpath1 = "images\"
                If System.IO.File.Exists(pastaprojeto + "\" + projeto + ".ico") Then
                    vpath1 = move_images(projeto + ".ico")
                End If
                If (IO.File.Exists(pastaprojeto + "\" + vpath1 + projeto + ".ico")) Then
                    Dim fxicon As System.Drawing.Icon
                    Try
                        fxicon = New System.Drawing.Icon(pastaprojeto + "\" + vpath1 + projeto + ".ico")
                        Me.Icon = fxicon
                        NotifyIcon1.Icon = fxicon
                    Catch ex As Exception

                    End Try
                End If

                pc = 12
                ' Outside "desenv", the project, tab-property and delete items are hidden and nav
                ' is False.
                xuser = "demobi"
                If modo = "desenv" Then
                    NomeToolStripMenuItem.Text = "Projeto: " + projeto
                    nav = True
                Else
                    nav = False
                    AbasToolStripMenuItem.Visible = False
                    Propriedadesm.Visible = False
                    EditarToolStripMenuItem1.Visible = False
                    ExcluirToolStripMenuItem5.Visible = False
                    ToolStripMenuItem4.Visible = False
                End If
                Dim dicaF5 As New ToolTip()
                dicaF5.SetToolTip(TabControl1, "F5 para atualizar!")
                dicaF5.SetToolTip(Me, "F5 para atualizar!")

                pc = 13

                grava_log_inicial(acha_idioma("carrega tabpages", Nothing), "", Now)

                pc = 14

                ' The project key exportar = "True" turns export off. The key works opposite to
                ' the flag it sets.
                If Trim(INIRead(spath, projeto, "exportar", "", False, False)) = "True" Then
                    exportar = False
                End If
                ' The criacubo mode never shows the login. If the login dialog ends without
                ' GlobalVariables.Logged, the splash and the form close, and the handler returns
                ' at once.
                If InStr(commandline, "criacubo") > 0 Then blogin = False
                If InStr(commandline, "criacubo") = 0 And blogin = True Then
                    th.Hide()
                    LoginForm.ShowDialog()
                    If Not GlobalVariables.Logged Then
                        th.Close()
                        Close()
                        Exit Sub
                    End If
                    th.Show()
                End If

                ' The user's row is looked up by login name, with single quotes doubled. An
                ' "exportar" column holding "S" turns export off for that user. Only the first row
                ' is read.
                If blogin Then
                    Dim sql1 = "Select * from " + sqlu + " where usuario='" + Replace(GlobalVariables.LoginName, "'", "''") + "'"

                    Dim oconexao0 = oconexao(conexaou, "", tipou)
                    Dim oreader = ExecutaSQLDataReader(sql1, conexaou, tipou, False, oconexao0)

                    If oreader.read = True Then

                        If Me.null(oreader("exportar")) = "S" Then
                            exportar = False
                        End If

                    End If
                    oreader.close()
                    oconexao0.close()
                End If

                ' When export is off, the three export menu items are hidden.
                If exportar = False Then
                    ToolStripMenuItem3.Visible = False 'Exportar
                    PreviewImpressãoToolStripMenuItem.Visible = False 'Exportar
                    ExportarTelaToolStripMenuItem.Visible = False 'Exportar
                End If

                pc = 15
                If blogin Then
                    UsuáriosToolStripMenuItem1.Visible = True
                End If
                pc = 16
                spath3 = pastaprojeto + "\Configs\" + "config1.ini"
                ' The tabs are built here. An empty chart_link hides its menu item, and
                ' filtrobackcolor is applied by color name.
                carrega_tabpages()
                If LCase(INIRead(spath, projeto, "chart_link", "", False, False)) = "" Then
                    ToolStripMenuItem2.Visible = False
                End If
                Dim colorc = Trim(INIRead(spath, projeto, "filtrobackcolor", "", False, False))
                If Trim(colorc) <> "" Then
                    Panel1.BackColor = Color.FromName(colorc)
                End If

                es_exportar()
                Dim isweb1 As Boolean
                isweb1 = CBool(INIRead(spath, projeto, "isweb", "False", False, False))
                isweb = isweb1

                ' emcarga stays True while the filter form loads its period and filters, and it is
                ' cleared once that is done.
                emcarga = True

                If Trim(INIRead(spath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then
                    Form_tfiltro.Show()
                    Form_tfiltro.carrega_periodo()
                    pc = 17

                    grava_log_inicial(acha_idioma("carrega filtros", Nothing), "", Now)

                    Me.Focus()
                    Form_tfiltro.carrega_filtros()
                    Form_tfiltro.Hide()
                End If
                gtela = "tela principal,serial"


                pc = 18
                emcarga = False
                If modo <> "desenv" Then
                    TabControl1.Height = Me.Height - 100
                    Panel1.Width = TabControl1.Width
                    TableLayoutPanel1.Width = TabControl1.Width
                    ExcluirToolStripMenuItem4.Visible = False
                    ExcluirToolStripMenuItem6.Visible = False
                    ExcluirToolStripMenuItem7.Visible = False
                    ExcluirToolStripMenuItem8.Visible = False
                    AlternarProjetosToolStripMenuItem.Visible = False
                    EstiloManagerToolStripMenuItem.Visible = False
                    DuplicarGridToolStripMenuItem1.Visible = False
                    EditarSemRecarregarDadosDepoisToolStripMenuItem.Visible = False
                    CopiarDaMemóriaToolStripMenuItem1.Visible = False
                End If

                grava_log_inicial(acha_idioma("posiciona filtros", Nothing), "", Now)
                pc = 19

                ' The text after "criacubo" and one more character must hold "tabpageN/item". For
                ' example, "criacubo/tabpage2/bi_3" gives spiece = "tabpage2/bi_3", pos01 = 1 and
                ' pos02 = 9. That makes cpage = Mid(8, 1) = 2 and vgauge = "bi_3". The cube for
                ' tab index 1 is built, and the process ends.
                If InStr(commandline, "criacubo") > 0 Then
                    Dim spiece = Mid(commandline, InStr(commandline, "criacubo") + 9)
                    Dim pos01 = InStr(LCase(spiece), "tabpage")
                    If (pos01 > 0) Then
                        Dim pos02 = InStr(pos01, LCase(spiece), "/")
                        Dim cpage As Integer
                        ' Without a "/" after the page number, pos02 is 0, the length passed to
                        ' Mid is negative, and the exception lands in the Catch that shows the pc
                        ' value.
                        cpage = CInt(Mid(LCase(spiece), pos01 + 7, pos02 - (pos01 + 8) + 1))
                        vgauge = Mid(LCase(spiece), pos02 + 1)
                        tabp = TabControl1.TabPages(cpage - 1)
                        carrega_sql("sim")
                        tabp = TabControl1.TabPages(cpage - 1)
                        vpath2 = vpathf(1)

                        cria_cubo(1)
                        End
                    End If
                End If

                grava_log_inicial(acha_idioma("Fim atualizacao: ", Nothing), "", Now)
                gtela = "tela principal,serial"

                ' full = "sim" outside "desenv" hides the top layout, fills the window with the
                ' tab control, maximizes it and shows the item that restores the normal view.
                If INIRead(spath, projeto, "full", "", False, False) = "sim" And modo <> "desenv" Then
                    Me.TableLayoutPanel1.Visible = False
                    Me.TabControl1.Dock = DockStyle.Fill
                    Me.WindowState = FormWindowState.Maximized
                    Me.MaximizeBox = True

                    RetornarTelaNormal.Visible = True
                End If

                If INIRead(spath, projeto, "mantercheia", "", False, False) = "sim" Or True Then
                    Me.WindowState = FormWindowState.Maximized
                    MenuStrip1.Width = Me.Width
                    Panel1.Width = Me.Width
                    TableLayoutPanel1.Width = Me.Width
                    TabControl1.Width = Me.Width - 20
                End If

                ' vgauge is fixed to "bi_1", so the switches below write to the bi_1 section of
                ' the layout INI.
                vgauge = "bi_1"

                If modo = "desenv" Then
                    pnNavBar.Visible = True
                End If

                ' The switch mostrarbotaoatualizarcubo=nao stores gerarcubo = "True", and =sim
                ' stores "False". habilitarfiltro maps straight to mfiltro.
                For g = 0 To UBound(la2)
                    If InStr(LCase(la2(g)), "mostrarbotaoatualizarcubo=nao") > 0 Then
                        INIWrite(vpath2, vgauge, "gerarcubo", "True")
                    End If
                    If InStr(LCase(la2(g)), "mostrarbotaoatualizarcubo=sim") > 0 Then
                        INIWrite(vpath2, vgauge, "gerarcubo", "False")
                    End If
                    If InStr(LCase(la2(g)), "telacheia=sim") > 0 Then
                        INIWrite(spath, projeto, "full", "sim")
                    End If
                    If InStr(LCase(la2(g)), "telacheia=nao") > 0 Then
                        INIWrite(spath, projeto, "full", "nao")
                    End If
                    If InStr(LCase(la2(g)), "habilitarfiltro=sim") > 0 Then
                        INIWrite(vpath2, vgauge, "mfiltro", "True")
                    End If
                    If InStr(LCase(la2(g)), "habilitarfiltro=nao") > 0 Then
                        INIWrite(vpath2, vgauge, "mfiltro", "False")
                    End If
                Next g

                pc = 21

                es_exportar()

                carrega_sql()
                vpathg = spath

                ' The refresh interval from "rtimer" defaults to "Desativar" and goes through
                ' acha_idioma before it fills the combo box.
                ToolStripTextBox1.Text = INIRead(spath, projeto, "rabas", "", False, False)

                Dim vrtime = acha_idioma(INIRead(spath, projeto, "rtimer", "Desativar", False, False), Nothing)

                ToolStripComboBox1.Text = vrtime
                If INIRead(spath, projeto, "ajuda", "", False, False) = "nao" Then
                    ManualToolStripMenuItem.Visible = False

                End If
                ' iniciando is cleared before le_timer runs, after every earlier start-up step has
                ' finished.
                iniciando = False

                le_timer()


                If Trim(INIRead(spath, projeto, "invisivel", "", False, False)) = "True" Then

                    TabControl1.Visible = False

                End If
                es_exportar()

                If modo <> "desenv" Then
                    EsconderAAplicaçãoToolStripMenuItem.Visible = False
                    MostrarAAplicaçãoToolStripMenuItem.Visible = False
                    MostrarNoTopToolStripMenuItem.Visible = False
                    MostrarOsGadgetsToolStripMenuItem.Visible = False
                    EsconderOsGadgetsToolStripMenuItem.Visible = False
                End If
                ' The e-mail mode sends with email(1) and then closes the main window.
                If InStr(commandline, "enviaemail") > 0 Then

                    email(1)
                    Me.Close()
                End If


            Catch ex As Exception
                XtraMessageBox.Show("Erro(1a): " + Trim(CStr(pc)) + "/" + ex.Message)
            End Try

            ' In "desenv", the shortcuts dialog opens unless the user-specific key
            ' "<login>_atalhos" is "False".
            If autoLOG = False And modo = "desenv" And INIRead(spath, projeto, GlobalVariables.LoginName + "_atalhos") <> "False" Then
                Form_atalhos.ShowDialog()

            End If
        Catch ex As Exception
            ' Any error outside the inner block, including a failed boolean conversion of a config
            ' key, is shown in full. The steps after it still run.
            MsgBox(ex.ToString)

        End Try

        ' Once loading ends, the splash closes and the tabs are shown. Outside "desenv", mprojeto
        ' = "True" and mfiltro = "True" hide the project menu and the filter menu.
        th.Close()
        TabControl1.Visible = True
        If modo <> "desenv" Then
            If Trim(INIRead(spath, projeto, "mprojeto", "", False, False)) = "True" Then
                Projetom.Visible = False
            End If

            If Trim(INIRead(spath, projeto, "mfiltro", "", False, False)) = "True" Then
                ToolStripMenuItem21.Visible = False
            End If

        End If
        ' The stored position defaults to 25 pixels from the right edge and 30 below the window
        ' top. CorrectNavbarPosition then adjusts it.
        ' Mono: with no window manager the maximized form keeps the width set above (desenv: 250 past
        ' the screen), so the right edge is the screen's.
        pnNavBar.Left = INIRead(spath, projeto, "NavbarLeft", Math.Min(Me.Width, Screen.PrimaryScreen.WorkingArea.Width) - pnNavBar.Width - 25, False, False)
        pnNavBar.Top = INIRead(spath, projeto, "NavbarTop", Me.Top + 30, False, False)
        ' The panel is 100 pixels shorter than the window, and the navigation control fills it
        ' from its own top offset down.
        pnNavBar.Height = Me.Height - 100
        NavBarControl1.Height = pnNavBar.Height - NavBarControl1.Top
        CorrectNavbarPosition()
        load_images()
        TableLayoutPanel1.Visible = True
        ' In auto mode, the cube is built once when atualizacubo=sim appears or when the .cub file
        ' is missing. Exit For stops it from being built more than once.
        If autoLOG Then
            Dim nprojeto = projeto
            Dim cub = caminhocubo + "\" + nprojeto
            Dim ncubo = cub + "\" + nprojeto + ".cub"

            For g = 0 To UBound(la2)
                If InStr(LCase(la2(g)), "atualizacubo=sim") > 0 Or IO.File.Exists(ncubo) = False Then
                    cria_cubo(1)
                    Exit For
                End If
            Next g
        End If

    End Sub


End Class
