' Holds the program-wide state and helper routines of a Windows Forms application: public fields
' keep the current project, its INI paths, the command line and the main form, and many routines
' read them rather than taking parameters. Database access runs from acha_conexao, which picks a
' provider from INI flags, through tipo_nome (a command-line override) and acha_tipoc (display
' name to provider key), into oconexao, ocommand, odataadapter and odatareader, which build the
' matching ADO.NET objects. xstring and connstring assemble the connection string. Screen text is
' translated from per-screen "source|translation" files by idioma and acha_idioma, and help
' tooltips and links come from manual files through manual_translate and seta. The remaining
' routines write logs and audit rows, encrypt text, find icons, count business days and look up
' tabs; projeto, sPath and nform must be set before the routines that read them run.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports FirebirdSql.Data.FirebirdClient
Imports DevExpress
Imports DevExpress.XtraTab
Imports DevExpress.XtraNavBar

Partial Module Module1
    ''' <summary>
    ''' Main form instance. Helpers here call its members (TabControl1, ExecutaSQLDataTable,
    ''' idiomas, ipadrao, repc, repq, email), so it must be assigned before any of them run.
    ''' </summary>
    Public nform As form1
    Public iconn As Icon
    ''' <summary>
    ''' When temporodizio holds a number and modo is not "desenv", odataadapter, ocommand and
    ''' oconexao drop their errors without showing a message box.
    ''' </summary>
    Public temporodizio As String
    Public ttempoatualizacao As String
    ' Read by the classes linked from 008 (isweb, as in QuaviNo's Module1) and 018 (asistema, as in
    ' MenuMelleTecBI's Module1).
    Public isweb As Boolean = False
    Public asistema As String
    Public llogin As String
    Public ssenha As String
    Public vmudamodo As Boolean = False
    Public novoprojeto As String
    Public pprojeto As String
    Public fenravel As String = My.Application.Info.AssemblyName & ".exe"
    Public usite As Boolean = False
    Public usuariosite As Boolean = False
    Public form5 As New form1
    Public mmaster As Boolean = False
    Public free As Boolean = False
    Public clines() As String = Nothing
    Public cclines As String = ""
    Public slines As String = ""
    Public lines() As String = Nothing
    ''' <summary>
    ''' Tab names by tab number. acha_tabn scans indexes 1 to 100, so index 0 is never matched.
    ''' </summary>
    Public vnometab(100) As String
    Public modo As String
    Public extras As String
    Public xadm As String
    Public tipou As String
    Public vvpath As String
    Public conexaou As String
    Public sqlu As String
    Public sqlup As String
    ''' <summary>
    ''' Raw command line that tipo_nome, connstring and xstring split on "/". Segments containing
    ''' "nomeconexao" or "pass1" override the connection type, the connection string and the
    ''' password.
    ''' </summary>
    Public commandline As String
    ''' <summary>
    ''' Project INI file. Most settings are read from the section named by projeto inside it.
    ''' </summary>
    Public sPath As String
    Public sPath1 As String
    Public gmanual() As String
    ''' <summary>
    ''' Comma-separated screen names whose language files acha_idioma searches when it gets no lines
    ''' of its own. idioma sets it, and also sets gmanual to the current screen's lines.
    ''' </summary>
    Public gtela As String
    Public vgauge As String
    Public vcarrega As Boolean
    Public memoria As String
    Public memoria1 As String
    Public vpath As String
    Public vmenu As Boolean
    Public vtfiltro As String
    Public vtfiltroa As String
    Public vtfiltrob As String
    Public vtfiltroc As String
    Public vtfiltrod As String
    Public vtfiltroe As String
    Public vtfiltrof As String
    Public vtfiltroi As String
    Public vtfiltroj As String
    Public projeto As String
    Public pasta As String
    Public vlabel As Label
    Public namePanel As String
    Public Clabel As ComboBox
    Public Clabell As ListBox
    Public Clookup As DevExpress.XtraEditors.LookUpEdit
    Public calendario As DateTimePicker
    Public iClabell As PictureBox
    Public ggrid As DataGridView
    Public parceiro As String
    Public tabp As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Substituted for the "propath" token in connection strings by xstring.
    ''' </summary>
    Public propath As String = ""
    ''' <summary>
    ''' When non-blank, vpathf returns this tab's layout file instead of the selected tab's.
    ''' </summary>
    Public dll_tab As String = ""
    Public dll_id As String = ""
    Public dtorig As String = ""
    Public dtult As String = Now
    ''' <summary>
    ''' When True, xstring takes StringODBC from the "_conexao.ini" file that sits beside sPath.
    ''' </summary>
    Public dconexao As Boolean = False
    Public pastaprojeto As String = System.Windows.Forms.Application.StartupPath
    ''' <summary>
    ''' General config file. Its conexgeral flag redirects connection settings from the project
    ''' section of sPath to the "geral" section of this file.
    ''' </summary>
    Public spathg As String = pastaprojeto & "\configs\config_geral.ini"
    ''' <summary>
    ''' Switches connection and command errors from a message box to an ETL log entry, an email and
    ''' the end of the process.
    ''' </summary>
    Public isetl As Boolean = False
    Public tbconexaou As Integer = 0
    Public ingrav As Boolean = False
    Public perfildesenvuser As Boolean = False
    Public perfildesenv As Boolean = False
    Public rightcontrol As Object = New Object
    Public vcolumn As String = ""
    Public vcolumn1 As String = ""
    Public vrow As String = ""
    Public vdata As String = ""
    Public sq As String = ""
    Public isweba As Boolean = False
    Public clogin As String = ""
    Public cpass As String = ""
    Private VB_Name As Object = "modCloseBtn"
    ''' <summary>
    ''' Screen name whose "_manual.ini" mousec reads. tutorial and idioma set it; manual_translate
    ''' does not.
    ''' </summary>
    Dim vdep As String = ""

    ''' <summary>
    ''' Builds message box arguments but does not show them. It sets an information icon, auto-close
    ''' after 5000 ms with a countdown on the first button, and the project in the caption. Only
    ''' tipo "ok" sets the buttons, to a single OK; any other value leaves the default buttons. The
    ''' result is returned as Object.
    ''' </summary>
    Public Function fmsgbox(ByVal txt As String, ByVal tipo As String)
        Dim args As DevExpress.XtraEditors.XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs()
        args.Icon = System.Drawing.SystemIcons.Information
        args.AutoCloseOptions.Delay = 5000
        args.AutoCloseOptions.ShowTimerOnDefaultButton = True
        args.DefaultButtonIndex = 0
        args.Caption = "Projeto: " & projeto
        args.Text = txt
        If tipo = "ok" Then
            args.Buttons = New System.Windows.Forms.DialogResult() {System.Windows.Forms.DialogResult.OK}
        Else
            If tipo = "erro" Then
            End If
        End If
        Return args
    End Function
    ''' <summary>
    ''' Encrypts through ClsCrypto with the flag True. decifrar makes the matching call with False.
    ''' </summary>
    Public Function cifrar(ByVal txt As String) As String
        Dim cc As New ClsCrypto
        Dim sp2 As String
        sp2 = cc.clsCrypto(txt, True)
        Return sp2
    End Function
    ''' <summary>
    ''' A non-blank pprojeto replaces the global projeto as a side effect. The icon is searched in
    ''' this order: images\&lt;projeto&gt;.ico, then &lt;projeto&gt;.ico in the startup folder, then
    ''' images\ plus the icone_padrao name from config1.ini. Nothing is returned when none of them
    ''' exists.
    ''' </summary>
    Public Function fico(Optional ByVal pprojeto As String = "") As Icon
        If pprojeto <> "" Then
            projeto = pprojeto
        End If
        Dim ficone As String
        Dim ico As Icon = Nothing
        ficone = INI.INIRead(pastaprojeto & "\configs\config1.ini", "Section", "icone_padrao", "", 0, 0)
        If File.Exists(pastaprojeto & "\images\" & projeto & ".ico") Then
            Dim diretorioimagens As String = "images\"
            If File.Exists(pastaprojeto & "\" & diretorioimagens & projeto & ".ico") Then
                ' If the images copy exists but cannot be loaded, the error is swallowed and
                ' Nothing is returned; the other locations are not tried.
                Try
                    ico = New System.Drawing.Icon(pastaprojeto & "\" & diretorioimagens & projeto & ".ico")
                Catch ex As Exception
                End Try
            End If
        Else
            If File.Exists(pastaprojeto & "\" & projeto & ".ico") Then
                ' This load and the one below are not guarded, so an icon file that cannot be read
                ' raises to the caller.
                ico = New System.Drawing.Icon(pastaprojeto & "\" & projeto & ".ico")
            Else
                If File.Exists(pastaprojeto & "\images\" & ficone) Then
                    ico = New System.Drawing.Icon(pastaprojeto & "\images\" & ficone)
                End If
            End If
        End If
        Return ico
    End Function
    ''' <summary>
    ''' Returns the input unchanged when decryption throws, so a value that was stored without
    ''' encryption passes through as it is.
    ''' </summary>
    Public Function decifrar(ByVal txt As String) As String
        Try
            Dim cc As New ClsCrypto
            Dim sp2 As String
            sp2 = cc.clsCrypto(txt, False)
            Return sp2
        Catch ex As Exception
            Return txt
        End Try
    End Function
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Long, ByVal lpVolumeSerialNumber As Long, ByVal lpMaximumComponentLength As Long, ByVal lpFileSystemFlags As Long, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Long) As Long
    '-- Constants and API declares needed to remove the X button
    ' and close system menu item from the control-box menu
    'Windows constants
    Const SC_CLOSE As Long = &HF060&
    Const MIIM_STATE As Long = &H1
    Const MIIM_ID As Long = &H2
    Const MFS_GRAYED As Long = &H3
    Const WM_NCACTIVATE As Long = &H86

    ''' <summary>
    ''' Looks for another field that already uses the id txt. It scans each existing tab layout,
    ''' from Tabpage1 to the count in the project's tabpages key. A section matches when its value
    ''' is non-blank and its id equals txt. Returns "name (TabpageN)", for example "campo2
    ''' (Tabpage3)", or "" when nothing matches.
    ''' </summary>
    Public Function acha_id(ByVal txt As String, ByVal g As String, ByVal tb As String) As String
        Dim v As String = ""
        Dim m As String = INI.INIRead(pconfig, projeto, "tabpages", "", 0, 0)
        Dim posfim As Integer
        Dim nomegrupo As String = ""
        Dim vlinha As String = ""
        For i As Integer = 1 To Val(m)
            Dim arq As String = pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(i) & "\layout.ini"
            If File.Exists(pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(i) & "\layout.ini") Then
                Dim objReader As System.IO.StreamReader = System.IO.File.OpenText(arq)
                Do While objReader.Peek() <> -1
                    vlinha = objReader.ReadLine()
                    If Mid(vlinha, 1, 1) = "[" Then
                        posfim = InStr(vlinha, "]")
                        ' Section lines must close with "]": "[campo1]" gives posfim 8 and the name
                        ' "campo1". A line starting with "[" but lacking "]" makes Mid raise.
                        nomegrupo = Trim(Mid(vlinha, 2, posfim - 2))
                        If Trim(INI.INIRead(arq, nomegrupo, "value", "", 0, 0)) <> "" Then
                            If Trim(INI.INIRead(arq, nomegrupo, "id", "", 0, 0)) = Trim(txt) Then
                                ' A section is skipped only when both its name and its tab are the
                                ' caller's own, so a field never matches itself. The same section
                                ' name in another tab still counts as a match.
                                If Trim(tb) <> Trim(nomegrupo) Or Trim(g) <> Trim("Tabpage" & Trim(i)) Then
                                    ' Exit For leaves the outer tab loop from inside the Do, so
                                    ' the first match wins. The reader is closed here because the
                                    ' Close after the loop is skipped.
                                    objReader.Close()
                                    v = nomegrupo & " (Tabpage" & Trim(i) & ")"
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Loop
                objReader.Close()
            End If
        Next
        Return v
    End Function
    ''' <summary>
    ''' Counts the weekdays that are not listed holidays, from day 1 up to a target day of one
    ''' month. D is a query and runs only when it contains "select"; otherwise the result stays 0.
    ''' Holidays come from the project key feriados_&lt;month&gt;_&lt;year&gt; in sPath, as a
    ''' comma-separated list of day numbers.
    ''' </summary>
    Public Function DiasUteis(D As String) As Integer
        If InStr(LCase(D), "select") > 0 Then
            Dim tabela As New DataTable
            Dim d1 As Date
            Dim data As Date
            Dim otxt As New TextBox
            ' Hyphens in the query become commas before it runs.
            otxt.Text = Replace(D, "-", ",")
            tabela = nform.ExecutaSQLDataTable(otxt, xstring(""), "", False, "", "")
            ' A two-column result is read as month and year, and the target is that month's last
            ' day. Any other shape is read as month, year and day in columns 0 to 2. When there
            ' are several rows, the last row decides.
            If tabela.Columns.Count = 2 Then 'ok
                For Each row As DataRow In tabela.Rows
                    d1 = DateSerial(row.Item(1).ToString, row.Item(0).ToString, 1)
                    ' Adding 45 days to day 1 always lands in the next month. The day before that
                    ' month's first day is the last day of the month asked for, for example day 30
                    ' of a 30-day month.
                    d1 = DateAdd("d", 45, d1)
                    d1 = DateAdd("d", -1, DateSerial(Year(d1), Month(d1), 1))
                Next
            Else
                For Each row As DataRow In tabela.Rows
                    d1 = DateSerial(row.Item(1).ToString, row.Item(0).ToString, row.Item(2).ToString)
                Next
            End If
            Dim s2 As String
            Dim data1 As Date
            DiasUteis = 0
            Try
                Dim fn As String() = Split(INI.INIRead(sPath, projeto, ("feriados_" & Month(d1) & "_" & Year(d1))), ",")
                ' Example: if days 1 to 5 run Monday to Friday and the holiday list is "3",
                ' counting up to day 5 gives 4.
                For dia As Integer = 1 To d1.Day
                    data1 = DateSerial(Year(d1), Month(d1), dia)
                    Dim i As Integer = 1
                    If Weekday(data1) <> vbSunday And Weekday(data1) <> vbSaturday Then
                        For n As Integer = 0 To fn.Length - 1
                            Dim s As String = fn(n)
                            ' Days are compared as trimmed text, so a listed "03" does not match
                            ' day 3.
                            If Trim(data1.Day) = Trim(s) Then
                                i = 0
                                Exit For
                            End If
                        Next
                        DiasUteis = DiasUteis + i
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(Form.ActiveForm, "Uteis= " & ex.Message)
            End Try

        End If
    End Function
    ''' <summary>
    ''' Converts txt to String through VB's implicit conversion. When that conversion throws, the
    ''' result is Nothing, or "0" when tipo is "num".
    ''' </summary>
    Public Function snull(ByVal txt As Object, Optional ByVal tipo As String = "") As String
        Try
            snull = txt
        Catch ex As Exception
            snull = Nothing
            If tipo = "num" Then
                snull = 0
            End If
        End Try
    End Function
    ''' <summary>
    ''' Turns DBNull into Nothing and passes any other value through unchanged.
    ''' </summary>
    Public Function osnull(ByVal txt As Object) As Object
        Try
            If TypeOf txt Is DBNull Then
                Return Nothing
            End If
            Return txt
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Replaces each accented character found in s with the character at the same position in sem,
    ''' so "ç" becomes "c". Replace changes every occurrence at once, so a later repeat of the same
    ''' character finds nothing left to change.
    ''' </summary>
    Public Function fnc_RetiraAcentos(ByVal s)
        Dim sem As Object = "cCaaaaaäAAAAAeeeeEEEEiiiiiIIIIooooooOOOOOuuuuUUUU"
        Dim com As Object = "çÇáàâãaªÁÀÂÃÄëéèêËÉÈÊiíïîìÍÏÌÎöóòôõºÖÓÒÔÕüúùûÜÚÙÛ"
        Dim i, j
        Dim resultado As String = s
        For i = 1 To Len(s)
            For j = 1 To Len(com)
                If Mid(s, i, 1) = Mid(com, j, 1) Then
                    resultado = Replace(resultado, Mid(com, j, 1), Mid(sem, j, 1))
                End If
            Next
        Next
        fnc_RetiraAcentos = resultado
    End Function
    ''' <summary>
    ''' Checks that a select query returns no more columns than conteudo + numeros allows. The query
    ''' goes through repq and repc on the main form, and the column count is read from the reader's
    ''' schema table. Text without "select", blank text and any execution error all leave the result
    ''' True.
    ''' </summary>
    Public Function valida(ByVal sql As String, ByVal conteudo As Integer, ByVal numeros As Integer) As Boolean
        Dim v As Boolean = True
        If InStr(LCase(sql), "select") <> 0 Then
            If Trim(Replace(Replace(sql, vbLf, ""), vbCr, "")) <> "" Then
                Dim conn As Object = Nothing
                Dim dr As Object = Nothing
                Try
                    conn = oconexao(xstring(""), "", acha_conexao(""))
                    dr = ExecutaSQLDataReader(nform.repc(nform.repq(sql), "", Nothing, Nothing), xstring(""), acha_conexao(""), True, conn, "")
                    Dim esquema As DataTable = dr.GetSchemaTable
                    ' The reader and connection are closed before the check, so the prompt below
                    ' does not hold them open.
                    dr.close()
                    conn.close()
                    Dim i As Integer = esquema.Rows.Count
                    Dim j As Integer = 0
                    ' And binds tighter than Or. The prompt shows when there are too many columns,
                    ' or when no column came back while the limit is above 0. Example: conteudo 2
                    ' and numeros 1 allow 3 columns, so a 4-column query asks the user, and
                    ' answering No returns False.
                    If i > conteudo + numeros Or i = 0 And (conteudo + numeros > 0) Then
                        If MsgBox("Atenção, campos superaram o número válido para este tipo de análise: " & conteudo + numeros & ", reveja sua query!", vbYesNo) = vbNo Then
                            v = False
                        End If
                    End If
                Catch ex As Exception
                    If dr IsNot Nothing Then dr.close()
                    If conn IsNot Nothing Then conn.close()
                End Try
            End If
        End If
        Return v
    End Function
    ''' <summary>
    ''' Works only for culture pt-br. Rebuilds a "Tutorial" menu on x from
    ''' "&lt;dep&gt;_tutorial.ini", with one item for each non-blank "caption|file" line; the file
    ''' goes in the item's Tag for mcli. It also stores dep in vdep for mousec.
    ''' </summary>
    Public Sub tutorial(ByVal x As MenuStrip, dep As String)
        If LCase(Trim(INI.INIRead(sPath, projeto, "culture", nform.ipadrao))) = "pt-br" Then
            Try
                If File.Exists(pastaprojeto & "\ajuda\INI\" & dep & "_tutorial.ini") Then
                    vdep = dep
                    Dim g As String() = IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & dep & "_tutorial.ini", System.Text.Encoding.UTF8)
                    Dim v As String = ""
                    Dim v1 As String = ""
                    ' Any earlier Tutorial item is removed first, so repeated calls do not stack
                    ' menus.
                    If CType(x.Items.Item("Tutorial"), ToolStripMenuItem) IsNot Nothing Then
                        For i As Integer = 0 To x.Items.Count - 1
                            If x.Items(i).Text = "Tutorial" Then
                                x.Items.RemoveAt(i)
                                Exit For
                            End If
                        Next
                    End If
                    Dim mtutorial As New ToolStripMenuItem("Tutorial")
                    mtutorial.Name = "Tutorial"
                    Dim f1 As Font = New Font("Verdana", 9, FontStyle.Regular)
                    mtutorial.Font = f1
                    mtutorial.ForeColor = SystemColors.HotTrack
                    For i As Integer = 0 To g.Length - 1
                        If Trim(g(i)) <> "" Then
                            ' A line without "|" makes w(1) raise. The catch below then abandons
                            ' the remaining lines, and the menu is not added.
                            Dim w() As String = Split(g(i), "|")
                            Dim d1 As New ToolStripMenuItem(Trim(w(0)))
                            d1.Tag = Trim(w(1))
                            Dim f As Font = New Font("Verdana", 9, FontStyle.Regular)
                            d1.Font = f
                            d1.ForeColor = SystemColors.HotTrack
                            mtutorial.DropDownItems.Add(d1)
                            AddHandler d1.Click, AddressOf mcli
                        End If
                    Next
                    x.Items.Add(mtutorial)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Picks the provider from the first flag set to "True", in the order shown. It reads the geral
    ''' section of spathg when conexgeral is True, and the project section otherwise. Several True
    ''' flags resolve to the earliest one: sqlclient and odbc both True give "SQL". When no flag is
    ''' set, tipo_stringODBC from the section named by str is returned as it stands.
    ''' </summary>
    Public Function acha_conexao(Optional ByVal str As String = "") As String
        Dim tbarq1 As String = sPath
        Dim sec As String = projeto
        If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", 0, 0)) = "True" Then
            tbarq1 = spathg
            sec = "geral"
        End If
        If INI.INIRead(tbarq1, sec, "sqlclient", "", 0, 0) = "True" Then
            Return "SQL"
        ElseIf INI.INIRead(tbarq1, sec, "oledb", "", 0, 0) = "True" Then
            Return "OLEDB"
        ElseIf INI.INIRead(tbarq1, sec, "hana", "", 0, 0) = "True" Then
            Return "Hana"
        ElseIf INI.INIRead(tbarq1, sec, "mysqlclient", "", 0, 0) = "True" Then
            Return "MySQL"
        ElseIf INI.INIRead(tbarq1, sec, "sqlite", "", 0, 0) = "True" Then
            Return "SQLite"
        ElseIf INI.INIRead(tbarq1, sec, "postgreclient", "", 0, 0) = "True" Then
            Return "Postgre"
        ElseIf INI.INIRead(tbarq1, sec, "firebirdclient", "", 0, 0) = "True" Then
            Return "Firebird"
        ElseIf INI.INIRead(tbarq1, sec, "hive", "", 0, 0) = "True" Then
            Return "Hive"
        ElseIf INI.INIRead(tbarq1, sec, "advantageclient", "", 0, 0) = "True" Then
            Return "Advantage"
        ElseIf INI.INIRead(tbarq1, sec, "oracleclient", "", 0, 0) = "True" Then
            Return "Oracle"
        ElseIf INI.INIRead(tbarq1, sec, "odbc", "", 0, 0) = "True" Then
            Return "ODBC"
        Else
            Return INI.INIRead(tbarq1, str, "tipo_stringODBC", "", 0, 0)
        End If
    End Function
    ''' <summary>
    ''' Attaches help tooltips to the controls of x from "&lt;dep&gt;_manual.ini", whose lines read
    ''' "text|tooltip|link". A container is not looked up itself; its children and their items are,
    ''' and nested containers are handled by recursion. Other controls are matched by their own
    ''' text.
    ''' </summary>
    Public Sub manual_translate(ByVal x As Object, ByVal dep As String)
        If File.Exists(pastaprojeto & "\ajuda\INI\" & dep & "_manual.ini") Then
            Dim manual As String() = IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & dep & "_manual.ini", System.Text.Encoding.UTF8)
            For Each cnt As Object In x.Controls
                Dim k As String = cnt.text
                If TypeOf cnt Is ToolStripComboBox Or TypeOf cnt Is MenuStrip Or TypeOf cnt Is StatusStrip Or TypeOf cnt Is DevExpress.XtraNavBar.NavBarControl Or TypeOf cnt Is DevExpress.XtraTab.XtraTabControl Or TypeOf cnt Is DevExpress.Snap.SnapControl Or TypeOf cnt Is MenuStrip Or TypeOf cnt Is StatusStrip Or TypeOf cnt Is NavBarControl Or TypeOf cnt Is GroupBox Or TypeOf cnt Is TabControl Or TypeOf cnt Is XtraTab.XtraTabControl Or TypeOf cnt Is XtraTab.XtraTabPage Or TypeOf cnt Is Panel Or TypeOf cnt Is SplitContainer Or TypeOf cnt Is SplitterPanel Then
                    For Each cnt1 As Object In cnt.Controls
                        k = cnt1.text
                        If Trim(k) <> "" Then
                            Dim v1 As String = acha_manual(k, manual)
                            If Trim(v1) <> "" Then
                                seta(cnt1, v1, manual)
                            End If
                        End If
                        If TypeOf cnt1 Is ToolStripComboBox Or TypeOf cnt1 Is MenuStrip Or TypeOf cnt1 Is StatusStrip Or TypeOf cnt1 Is XtraTab.XtraTabControl Or TypeOf cnt1 Is DevExpress.Snap.SnapControl Or TypeOf cnt1 Is MenuStrip Or TypeOf cnt1 Is StatusStrip Or TypeOf cnt1 Is GroupBox Or TypeOf cnt1 Is TabControl Or TypeOf cnt1 Is XtraTab.XtraTabControl Or TypeOf cnt1 Is XtraTab.XtraTabPage Or TypeOf cnt1 Is Panel Or TypeOf cnt1 Is SplitContainer Or TypeOf cnt1 Is SplitterPanel Then
                            manual_translate(cnt1, dep)
                        End If
                        ' Controls without an items collection raise here and the catch skips
                        ' them. Items that have no Text are read through Caption.
                        Try
                            If cnt1.items.count > 0 Then
                                For i1 As Integer = 0 To cnt1.items.count - 1
                                    Try
                                        k = cnt1.items(i1).text
                                    Catch ex As Exception
                                        k = cnt1.items(i1).caption
                                    End Try
                                    If Trim(k) <> "" Then
                                        Dim v2 As String = acha_manual(k, manual)
                                        If Trim(v2) <> "" Then
                                            seta(cnt1.items(i1), v2, manual)
                                        End If
                                    End If
                                Next
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    ' After its children are handled, the container itself is skipped, so its own
                    ' caption gets no tooltip.
                    Continue For
                End If
                If Trim(k) <> "" Then
                    Dim v As String = acha_manual(k, manual)
                    If Trim(v) <> "" Then
                        seta(cnt, v, manual)
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Gives the control a balloon tooltip titled with its own text; "&lt;BR&gt;" in k becomes a
    ''' line break, and blue marks that help exists. When the manual line also has a third field,
    ''' the text is underlined and turned navy. A Label then gets a hand cursor on hover and opens
    ''' the link through mousec when clicked.
    ''' </summary>
    Public Sub seta(controle1 As Object, k As String, manual() As String)
        Dim t As New ToolTip
        t.ToolTipTitle = controle1.text
        t.UseFading = True
        t.UseAnimation = True
        t.ShowAlways = True
        t.AutoPopDelay = 15000
        t.InitialDelay = 500
        t.ReshowDelay = 500
        t.IsBalloon = True
        k = Replace(k, "<BR>", vbCr)
        t.SetToolTip(controle1, k)
        If Trim(k) <> "" Then
            controle1.forecolor = Drawing.Color.Blue
        End If
        If Not TypeOf controle1 Is GroupBox Then
            Try
                Dim oo As String = acha_manualw(controle1.text, manual)
                If Trim(oo) <> "" Then
                    Dim fst1 As New System.Drawing.FontStyle
                    fst1 = FontStyle.Underline
                    ' The font size is stored in an Integer, so a size of 8.25 becomes 8.
                    Dim f1 As Integer = controle1.Font.Size
                    Dim f2 As String = controle1.Font.Name
                    Dim f3 = New System.Drawing.Font(f2, f1, fst1)
                    controle1.Font = f3
                    controle1.forecolor = Drawing.Color.Navy
                End If
            Catch ex As Exception
            End Try
            If TypeOf controle1 Is Label Then
                Dim lb As Label = controle1
                AddHandler lb.MouseHover, AddressOf mouseh
                AddHandler lb.Click, AddressOf mousec
            End If
        End If
    End Sub
    ''' <summary>
    ''' Click handler for tutorial items. It starts the file named in the item's Tag, with the ajuda
    ''' folder as working directory; a blank Tag does nothing.
    ''' </summary>
    Public Sub mcli(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim k As String = sender.tag
        If Trim(k) <> "" Then
            Dim p As Process = New Process()
            p.StartInfo.WorkingDirectory = pastaprojeto & "\ajuda"
            p.StartInfo.FileName = k
            p.Start()
        End If
    End Sub

    ''' <summary>
    ''' Rereads the manual of the screen in vdep and starts the third-field link for the clicked
    ''' control's text. Nothing happens when the file, the text or the link is missing.
    ''' </summary>
    Public Sub mousec(ByVal sender As Object, ByVal e As System.EventArgs)
        If File.Exists(pastaprojeto & "\ajuda\INI\" & vdep & "_manual.ini") Then
            Dim manual As String() = IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & vdep & "_manual.ini", System.Text.Encoding.UTF8)
            Dim k As String = sender.text
            If Trim(k) <> "" Then
                Dim v1 As String = acha_manualw(k, manual)
                If Trim(v1) <> "" Then
                    Dim p As Process = New Process()
                    p.StartInfo.FileName = v1
                    p.Start()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the hand cursor while the pointer is over a linked label; mousel puts the arrow back.
    ''' </summary>
    Public Sub mouseh()
        Cursor.Current = Cursors.Hand
    End Sub
    Public Sub mousel()
        Cursor.Current = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Returns the second field of the first line whose first field equals txt, ignoring case and
    ''' outer spaces, or "" when no line matches. A matching line without "|" raises, and the catch
    ''' then returns "".
    ''' </summary>
    Public Function acha_manual(ByVal txt As String, manual() As String)
        Dim sKey, sLine
        Dim p As Integer
        Try
            sKey = ""
            For i As Integer = 0 To manual.Length - 1
                sLine = manual(i)
                If Trim(sLine) <> "" Then
                    Dim vvt() As String = Split(sLine, "|")
                    If Trim(LCase(vvt(0))) = Trim(LCase(txt)) Then
                        sKey = vvt(1)
                        Exit For
                    End If
                End If
            Next i
        Catch ex As Exception
        End Try
        Return sKey
    End Function
    ''' <summary>
    ''' Uses the same match as acha_manual but returns the third field, the link. A matching line
    ''' with fewer than three fields ends the search with "". This function has no catch.
    ''' </summary>
    Public Function acha_manualw(ByVal txt As String, manual() As String)
        Dim sKey, sLine As String
        Dim p As Integer
        sKey = ""
        For i As Integer = 0 To manual.Length - 1
            sLine = manual(i)
            Dim vvt() As String = Split(sLine, "|")
            If Trim(LCase(vvt(0))) = Trim(LCase(txt)) Then
                If UBound(vvt) >= 2 Then 'largura
                    sKey = vvt(2)
                Else
                    Exit For
                End If
                Exit For
            End If
        Next i
        Return sKey
    End Function
    ''' <summary>
    ''' Translates x and its controls when the main form's language is not pt-br, using
    ''' "&lt;dep&gt;_&lt;language&gt;_idioma.ini". It stores dep in vdep and gtela and the file's
    ''' lines in gmanual, which acha_idioma falls back on. Menus and tool strips are translated two
    ''' levels deep and other controls' items up to three. Each nested container gets its own idioma
    ''' call, which reads the file again. Any error ends the pass silently.
    ''' </summary>
    Public Sub idioma(ByVal x As Object, ByVal dep As String)
        Try
            Dim idioma1 As String = nform.idiomas
            If LCase(idioma1) <> "pt-br" Then
                If File.Exists(pastaprojeto & "\ajuda\INI\" & dep & "_" & idioma1 & "_idioma.ini") Then
                    vdep = dep
                    gtela = vdep
                    Dim manual As String() = IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & dep & "_" & idioma1 & "_idioma.ini", System.Text.Encoding.UTF8)
                    gmanual = manual
                    x.Text = acha_idioma(x.Text, manual)
                    Try
                        If TypeOf x Is ContextMenuStrip Then
                            If x.items.count > 0 Then
                                Dim k As String = ""
                                For i As Integer = 0 To x.items.count - 1
                                    k = x.items(i).text
                                    If Trim(k) <> "" Then
                                        Dim v As String = acha_idioma(k, manual)
                                        If Trim(v) <> "" Then
                                            x.items(i).text = v
                                        End If
                                    End If
                                    ' An item without a dropdown, such as a separator, raises
                                    ' here. The catch then skips the rest of the strip handling,
                                    ' but the control loop below still runs.
                                    If x.items(i).dropdown.items.count > 0 Then
                                        For i1 As Integer = 0 To x.items(i).dropdown.items.count - 1
                                            k = x.items(i).dropdown.items(i1).text
                                            If Trim(k) <> "" Then
                                                Dim v1 As String = acha_idioma(k, manual)
                                                If Trim(v1) <> "" Then
                                                    x.items(i).dropdown.items(i1).text = v1
                                                End If
                                            End If
                                        Next i1
                                    End If
                                Next
                            End If
                        End If
                        If TypeOf x Is ToolStrip Then
                            If x.items.count > 0 Then
                                Dim k As String = ""
                                For i As Integer = 0 To x.items.count - 1
                                    k = x.items(i).text
                                    If Trim(k) <> "" Then
                                        ' Access-key ampersands are removed before the lookup, so
                                        ' "&Salvar" is looked up as "Salvar".
                                        Dim v As String = acha_idioma(Replace(k, "&", ""), manual)
                                        If Trim(v) <> "" Then
                                            x.items(i).text = v
                                        End If
                                        If x.items(i).dropdown.items.count > 0 Then
                                            For i1 As Integer = 0 To x.items(i).dropdown.items.count - 1
                                                k = x.items(i).dropdown.items(i1).text
                                                If Trim(k) <> "" Then
                                                    Dim v1 As String = acha_idioma(k, manual)
                                                    If Trim(v1) <> "" Then
                                                        x.items(i).dropdown.items(i1).text = v1
                                                    End If
                                                End If
                                            Next i1
                                        End If
                                    End If
                                Next
                            End If
                        End If
                        If TypeOf x Is MenuStrip Then
                            If x.items.count > 0 Then
                                Dim k As String = ""
                                For i As Integer = 0 To x.items.count - 1
                                    k = x.items(i).text
                                    If Trim(k) <> "" Then
                                        Dim v As String = acha_idioma(k, manual)
                                        If Trim(v) <> "" Then
                                            x.items(i).text = v
                                        End If
                                        If x.items(i).dropdown.items.count > 0 Then
                                            For i1 As Integer = 0 To x.items(i).dropdown.items.count - 1
                                                k = x.items(i).dropdown.items(i1).text
                                                If Trim(k) <> "" Then
                                                    Dim v1 As String = acha_idioma(k, manual)
                                                    If Trim(v1) <> "" Then
                                                        x.items(i).dropdown.items(i1).text = v1
                                                        ' Menu dropdown items also get the translation as
                                                        ' their tooltip.
                                                        x.items(i).dropdown.items(i1).ToolTipText = v1
                                                    End If
                                                End If
                                            Next i1
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    For Each cnt As Object In x.Controls
                        Dim k As String
                        k = cnt.text
                        If Trim(k) <> "" Then
                            ' acha_idioma returns its input when nothing matches, so unmatched
                            ' text stays as it was.
                            cnt.text = acha_idioma(k, manual)
                        End If
                        Try
                            If cnt.items.count > 0 Then
                                For i1 As Integer = 0 To cnt.items.count - 1
                                    Try
                                        k = Replace(cnt.items(i1).text, "&", "")
                                    Catch ex As Exception
                                        k = Replace(cnt.items(i1).caption, "&", "")
                                    End Try
                                    If Trim(k) <> "" Then
                                        Dim v1 As String = acha_idioma(k, manual)
                                        If Trim(v1) <> "" Then
                                            Try
                                                cnt.items(i1).text = v1
                                            Catch ex As Exception
                                                cnt.items(i1).caption = v1
                                            End Try

                                        End If
                                    End If
                                    If TypeOf cnt.items(i1) Is ToolStripMenuItem Then
                                        Try
                                            For i2 As Integer = 0 To cnt.items(i1).dropdownitems.count - 1
                                                k = Replace(cnt.items(i1).dropdownitems(i2).ToString(), "&", "")
                                                If Trim(k) <> "" Then
                                                    Dim v2 As String = acha_idioma(k, manual)
                                                    If Trim(v2) <> "" Then
                                                        cnt.items(i1).dropdownitems(i2).text = v2
                                                        For i3 As Integer = 0 To cnt.items(i1).dropdownitems(i2).dropdownitems.count - 1
                                                            k = Replace(cnt.items(i1).dropdownitems(i2).dropdownitems(i3).text, "&", "")
                                                            If Trim(k) <> "" Then
                                                                Dim v3 As String = acha_idioma(k, manual)
                                                                If Trim(v3) <> "" Then
                                                                    cnt.items(i1).dropdownitems(i2).dropdownitems(i3).text = v3
                                                                End If
                                                            End If
                                                        Next
                                                    End If
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Next
                            End If
                        Catch ex As Exception
                        End Try
                        If TypeOf cnt Is DataGridView Then
                            For i1 As Integer = 0 To cnt.columns.count - 1
                                ' Called without lines, so headers are looked up in the file of
                                ' every screen listed in gtela.
                                cnt.columns(i1).headertext = acha_idioma(cnt.columns(i1).headertext)
                            Next
                        End If
                        If TypeOf cnt Is ToolStripComboBox Or TypeOf cnt Is MenuStrip Or TypeOf cnt Is StatusStrip Or TypeOf cnt Is DevExpress.XtraNavBar.NavBarControl Or TypeOf cnt Is XtraTab.XtraTabControl Or TypeOf cnt Is DevExpress.Snap.SnapControl Or TypeOf cnt Is MenuStrip Or TypeOf cnt Is StatusStrip Or TypeOf cnt Is NavBarControl Or TypeOf cnt Is GroupBox Or TypeOf cnt Is TabControl Or TypeOf cnt Is XtraTab.XtraTabControl Or TypeOf cnt Is XtraTab.XtraTabPage Or TypeOf cnt Is Panel Or TypeOf cnt Is SplitContainer Or TypeOf cnt Is SplitterPanel Then
                            For Each cnt1 As Object In cnt.Controls
                                k = cnt1.text
                                If Trim(k) <> "" Then
                                    Dim v As String = acha_idioma(k, manual)
                                    If Trim(v) <> "" Then
                                        cnt1.text = v
                                    End If
                                End If
                                If TypeOf cnt1 Is ToolStripComboBox Or TypeOf cnt1 Is MenuStrip Or TypeOf cnt1 Is StatusStrip Or TypeOf cnt1 Is XtraTab.XtraTabControl Or TypeOf cnt1 Is DevExpress.Snap.SnapControl Or TypeOf cnt1 Is MenuStrip Or TypeOf cnt1 Is StatusStrip Or TypeOf cnt1 Is GroupBox Or TypeOf cnt1 Is TabControl Or TypeOf cnt1 Is XtraTab.XtraTabControl Or TypeOf cnt1 Is XtraTab.XtraTabPage Or TypeOf cnt1 Is Panel Or TypeOf cnt1 Is SplitContainer Or TypeOf cnt1 Is SplitterPanel Then
                                    idioma(cnt1, dep)
                                End If
                                Try
                                    If cnt1.items.count > 0 Then
                                        For i1 As Integer = 0 To cnt1.items.count - 1
                                            Try
                                                k = cnt1.items(i1).text
                                            Catch ex As Exception
                                                k = cnt1.items(i1).caption
                                            End Try
                                            If Trim(k) <> "" Then
                                                Dim v1 As String = acha_idioma(k, manual)
                                                If Trim(v1) <> "" Then
                                                    Try
                                                        cnt1.items(i1).text = v1
                                                    Catch ex As Exception
                                                        cnt1.items(i1).caption = v1
                                                    End Try
                                                End If
                                            End If
                                        Next
                                    End If
                                Catch ex As Exception
                                End Try
                            Next
                            Continue For
                        End If
                        If Trim(k) <> "" Then
                            Dim v As String = acha_idioma(k, manual)
                            If Trim(v) <> "" Then
                                cnt.text = v
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Looks up txt in "source|translation" lines, ignoring case and outer spaces, and returns on
    ''' the first match. n = 0 maps source to translation and returns txt when nothing matches. n =
    ''' 1 does the same but returns "" when nothing matches. n = 2 maps a translation back to its
    ''' source. Without lines of its own, it tries each screen in gtela in turn by loading that
    ''' screen's file, and drops those lines before moving to the next screen.
    ''' </summary>
    Public Function acha_idioma(ByVal txt As String, Optional manual() As String = Nothing, Optional n As Integer = 0) As String
        Dim strKey As String = Nothing
        Try
            Dim bo As Boolean = 0
            Dim q() As String = Split(gtela, ",")
            For ii As Integer = 0 To UBound(q)
                If manual Is Nothing Then
                    bo = 1
                    Dim idioma1 As String = nform.idiomas
                    Dim tl1 As String = q(ii)
                    If File.Exists(pastaprojeto & "\ajuda\INI\" & tl1 & "_" & idioma1 & "_idioma.ini") Then
                        ' Read as UTF-8, as idioma reads it.
                        manual = IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & tl1 & "_" & idioma1 & "_idioma.ini", System.Text.Encoding.UTF8)
                    End If
                End If
                strKey = If(n <> 1, txt, "")
                If manual IsNot Nothing Then
                    Dim cult = Trim(INI.INIRead(sPath, projeto, "culture", nform.ipadrao))
                    For i As Integer = 0 To manual.Length - 1
                        If Trim(manual(i)) <> "" Then
                            Dim pos As String() = Split(manual(i), "|")
                            ' Example with the line "Salvar|Save": "salvar " gives "Save" for n =
                            ' 0, "Save" gives "Salvar" for n = 2, and "Abrir" gives "" for n = 1.
                            If (Trim(LCase(pos(0))) = Trim(LCase(txt)) And n <> 2) OrElse (n = 2 AndAlso UBound(pos) >= 1 AndAlso Trim(LCase(pos(1))) = Trim(LCase(txt))) Then
                                ' A matching line without "|" returns the fallback set above
                                ' instead of a translation.
                                If UBound(pos) >= 1 And n <> 2 Then
                                    strKey = pos(1)
                                End If
                                If UBound(pos) >= 1 And n = 2 Then
                                    strKey = pos(0)
                                End If
                                Return strKey
                            End If
                        End If
                    Next i
                End If
                If bo Then
                    manual = Nothing
                End If
            Next
        Catch ex As Exception
        End Try
        Return strKey
    End Function
    ''' <summary>
    ''' Returns the whole first line whose first field matches txt, not just the translation. It
    ''' returns "" when manual is Nothing or no line matches.
    ''' </summary>
    Public Function acha_idioma1(ByVal txt As String, manual() As String)
        Dim sKey, sLine
        Dim p As Integer
        Try
            sKey = ""
            If manual IsNot Nothing Then
                For i As Integer = 0 To manual.Length - 1
                    sLine = manual(i)
                    If Trim(sLine) <> "" Then
                        Dim vvt() As String = Split(sLine, "|")
                        If Trim(LCase(vvt(0))) = Trim(LCase(txt)) Then
                            sKey = sLine
                            Exit For
                        End If
                    End If
                Next i
            End If
        Catch ex As Exception
        End Try
        Return sKey
    End Function
    ''' <summary>
    ''' Normalises number text according to its last separator. DBNull and Nothing become "0". When
    ''' the last separator is a comma, dots are removed, and outside pt-br the comma also becomes a
    ''' dot; when it is a dot, commas are removed. "1.234,56" gives "1234.56", or "1234,56" under
    ''' pt-br, and "1,234.56" gives "1234.56". Text without a separator is returned unchanged.
    ''' </summary>
    Public Function pegaval(ByVal vl As Object)
        If IsDBNull(vl) Or vl Is Nothing Then
            vl = "0"
        End If
        For i As Integer = Len(Trim(vl)) To 1 Step -1
            If Mid(vl, i, 1) = "," Or Mid(vl, i, 1) = "." Then
                If Mid(vl, i, 1) = "," Then
                    If Trim(LCase(Trim(INI.INIRead(sPath, projeto, "culture", nform.ipadrao)))) <> "pt-br" Then
                        vl = Replace(vl, ".", "")
                        vl = Replace(vl, ",", ".")
                    Else
                        vl = Replace(vl, ".", "")
                    End If
                    Return vl
                Else
                    vl = Replace(vl, ",", "")
                    Return vl
                End If
            End If
        Next
        Return vl
    End Function
    Public Function CurrentTabFolder() As String ' pasta referente ao tabpage atual
        ' Selected tab index 0 gives "Tabpage1", which matches the folder names under ini\.
        Return "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
    End Function
    ''' <summary>
    ''' Maps toolbar indexes 0 to 62 to image names. Any other index returns Nothing.
    ''' </summary>
    Public Function fquemm(ByVal i As Integer) As String
        Select Case i
            Case 0
                Return "imsair"
            Case 1
                Return "imajuda"
            Case 2
                Return "imexportar"
            Case 3
                Return "imexportar_imagem"
            Case 4
                Return "imexportar_html"
            Case 5
                Return "imexportar_imprimir"
            Case 6
                Return "imexportar_email"
            Case 7
                Return "imexportar_powerpoint"
            Case 8
                Return "imexportar_pdf"
            Case 9
                Return "imatualizar"
            Case 10
                Return "imfiltro"
            Case 11
                Return "imaba"
            Case 12
                Return "imdesenv"
            Case 13
                Return "improjeto"
            Case 14
                Return "imcubonovo"
            Case 15
                Return "imcubosalvar"
            Case 16
                Return "imcuboabrir"
            Case 17
                Return "imcubocenario"
            Case 18
                Return "imcuboinverte"
            Case 19
                Return "imcubogridcollapse"
            Case 20
                Return "imcubogridexpand"
            Case 21
                Return "imcubopercent"
            Case 22
                Return "imcuboolinha"
            Case 23
                Return "imcuboocoluna"
            Case 24
                Return "imcuboimprimir"
            Case 25
                Return "imcuboexportar_word"
            Case 26
                Return "imcuboexportar_excel"
            Case 27
                Return "imcuboexportar_excelm"
            Case 28
                Return "imcuboexportar_csv"
            Case 29
                Return "imcuboexportar_texto"
            Case 30
                Return "imcubotendencia"
            Case 31
                Return "imcubocorrelacao"
            Case 32
                Return "imcubovideo"
            Case 33
                Return "imcubotreeh"
            Case 34
                Return "imcubotreev"
            Case 35
                Return "imcubovergraf"
            Case 36
                Return "imcubofiltrorank"
            Case 37
                Return "imcuboopcoes"
            Case 38
                Return "imcuboatualizar"
            Case 39
                Return "imcuboaparencia"
            Case 40
                Return "imcuboabas"
            Case 41
                Return "imcuboabasnova"
            Case 42
                Return "imcuboabasremover"
            Case 43
                Return "imBICenario"
            Case 44
                Return "imBIRanking"
            Case 45
                Return "imBIAnalisedeTendencia"
            Case 46
                Return "imExportar"
            Case 47
                Return "imExportarExcel"
            Case 48
                Return "imExportarWord"
            Case 49
                Return "imExportarHTML"
            Case 50
                Return "imExportarTXT"
            Case 51
                Return "imExportarCSV"
            Case 52
                Return "imExportarimPDF"
            Case 53
                Return "imImprimir"
            Case 54
                Return "imPercentual"
            Case 55
                Return "imVisualização"
            Case 56
                Return "imMostrarFiltrosAplicados"
            Case 57
                Return "imLimparTodosFiltrosAplicados"
            Case 58
                Return "imFormatacaocondicional"
            Case 59
                Return "imVeremgrafico"
            Case 60
                Return "imEditaremtabela"
            Case 61
                Return "imLocalizarcampo"
            Case 62
                Return "imzoom"
        End Select
    End Function
    ''' <summary>
    ''' Gives display captions for indexes 43 to 61, the range that fquemm maps to the BI and export
    ''' images. Other indexes return Nothing.
    ''' </summary>
    Public Function fque(ByVal i As Integer)
        Select Case i
            'bi
            Case 43
                Return "BI Cenário"
            Case 44
                Return "BI Ranking"
            Case 45
                Return "BI Análise de Tendência"
            Case 46
                Return "Exportar"
            Case 47
                Return "Exportar Excel"
            Case 48
                Return "Exportar Word"
            Case 49
                Return "Exportar HTML"
            Case 50
                Return "Exportar TXT"
            Case 51
                Return "Exportar CSV"
            Case 52
                Return "Exportar PDF"
            Case 53
                Return "Imprimir"
            Case 54
                Return "Percentual"
            Case 55
                Return "Visualização"
            Case 56
                Return "Mostrar Filtros Aplicados"
            Case 57
                Return "Limpar Todos Filtros Aplicados"
            Case 58
                Return "Formatação condicional"
            Case 59
                Return "Ver em gráfico"
            Case 60
                Return "Editar em tabela"
            Case 61
                Return "Localizar campo"
        End Select
    End Function
    ''' <summary>
    ''' Encrypts with AES in CBC mode. The key is the SHA-256 hash of the ASCII bytes of key, which
    ''' gives a 256-bit key. A new IV is generated on each call, so the same input encrypts
    ''' differently each time. The result is the Base64 IV followed directly by the Base64
    ''' ciphertext. Text is read as ASCII, so other characters become "?". On error, the exception
    ''' message is returned as if it were the result.
    ''' </summary>
    Public Function AESE(ByVal plaintext As String, ByVal key As String) As String
        Dim rijn As New RijndaelManaged()
        Dim sha256 As New SHA256Cng()
        Dim transform As ICryptoTransform
        Dim memStream As MemoryStream
        Dim cryptoStream As CryptoStream
        Try
            rijn.GenerateIV()
            rijn.Key = sha256.ComputeHash(System.Text.Encoding.ASCII.GetBytes(key))
            rijn.Mode = CipherMode.CBC
            transform = rijn.CreateEncryptor()
            Dim plainBytes() As Byte = System.Text.Encoding.ASCII.GetBytes(plaintext)
            Dim cipherText As String = Convert.ToBase64String(transform.TransformFinalBlock(plainBytes, 0, plainBytes.Length))
            ' A 16-byte IV always encodes to 24 Base64 characters ending in "==", and AESD relies
            ' on that to split the two parts.
            Return Convert.ToBase64String(rijn.IV) & Convert.ToBase64String(transform.TransformFinalBlock(plainBytes, 0, plainBytes.Length))
        Catch e As Exception
            Return e.Message
        End Try
    End Function
    ''' <summary>
    ''' Reverses AESE with the same key hash and mode. Any failure, such as a wrong key or malformed
    ''' input, returns the exception message instead of the plaintext.
    ''' </summary>
    Public Function AESD(ByVal ciphertext As String, ByVal key As String) As String
        Dim rijn As New RijndaelManaged()
        Dim sha256 As New SHA256Cng()
        Dim transform As ICryptoTransform
        Dim iv As String = ""
        'Converte de base64 e separa IV
        Try
            ' Splitting at "==" yields the IV first. A 16-byte ciphertext also ends in "==", which
            ' leaves a third, empty part, so that padding is put back. A 32-byte ciphertext ends
            ' in "=" and a 48-byte one has no padding; both give two parts.
            Dim result = ciphertext.Split(New String() {"=="}, StringSplitOptions.None)
            iv = result(0) & "=="
            ciphertext = If(result.Length = 3, result(1) & "==", result(1))

            'Cria decriptador
            rijn.Key = sha256.ComputeHash(System.Text.Encoding.ASCII.GetBytes(key))
            rijn.IV = Convert.FromBase64String(iv)
            rijn.Mode = CipherMode.CBC
            transform = rijn.CreateDecryptor()

            'Decripta
            Dim cipherBytes() As Byte = Convert.FromBase64String(ciphertext)
            Dim plainBytes() As Byte = transform.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)
            Dim plainText As String = System.Text.Encoding.ASCII.GetString(plainBytes)
            Return plainText
        Catch e As Exception
            Return e.Message
        End Try
    End Function
    ''' <summary>
    ''' Appends an audit row (time, project, object, login, action) to the SQLite file auditoria.db
    ''' when ativar_auditoria is True in the general config. A waiting auditoria_novo.db is renamed
    ''' into place only when auditoria.db is missing. The time is written as local text from Now.
    ''' </summary>
    Public Sub grava_auditoria(projeto As String, objeto As String, login As String, acao As String)
        Dim app = System.Windows.Forms.Application.StartupPath
        Dim spathg = app & "\configs\config_geral.ini"
        If Trim(INI.INIRead(spathg, "geral", "ativar_auditoria", "")) = "True" Then
            If File.Exists(app & "\auditoria.db") = False Then
                If File.Exists(app & "\auditoria_novo.db") Then
                    File.Move(app & "\auditoria_novo.db", app & "\auditoria.db")
                End If
            End If
            If File.Exists(app & "\auditoria.db") Then
                ' Values are joined into the SQL text, so single quotes are doubled to keep a
                ' value such as d'água from ending the literal.
                Dim xsql1 As String = "Insert into tauditoria values ('" & Now & "','" & Replace(projeto, "'", "''") & "','" & Replace(objeto, "'", "''") & "','" & Replace(login, "'", "''") & "','" & Replace(acao, "'", "''") & "')"
                Dim conxa As String = "Provider=SQLite; Data Source = " & app & "\auditoria.db;Version=3;"
                ' The connection string already names its provider, so oconexao appends none. The
                ' "sqlite" type selects the universal connection and command classes.
                Dim conn = oconexao(conxa, IIf(Trim(conxa) <> "", "x", ""), "sqlite")
                Dim comm = ocommand(xsql1, conn, IIf(Trim(conxa) <> "", "x", ""), "", "sqlite")
                comm.CommandTimeout = 99999999
                conn.Open()
                Try
                    comm.ExecuteNonQuery()
                Finally
                    conn.Close()
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the caller's connection and returns an open reader for sql, so the caller must close
    ''' both, as valida does. On failure it logs the error, closes the connection, shows a
    ''' translated message when mostra is True, and returns Nothing.
    ''' </summary>
    Public Function ExecutaSQLDataReader(ByVal sql As String, ByVal constring As String, ByVal tipo2 As String, ByVal mostra As Boolean, ByVal conn As Object, Optional ByVal vlogin As String = "")
        Dim command = ocommand(sql, conn, "", "", tipo2)
        Try
            ' CommandTimeout is counted in seconds, so this value is roughly three years, which
            ' means no practical limit.
            command.CommandTimeout = 99999999
            conn.Open()
            Return odatareader(command, tipo2)
        Catch ex As Exception
            grava_log("erro sqldatareader= ", sql, ex.ToString)
            If conn IsNot Nothing Then conn.Close()
            If mostra = True Then
                MessageBox.Show(acha_idioma("Erro ao rodar query: ") & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Function
    ''' <summary>
    ''' The open reader of commandx for its provider (joined from QuaviNo's Module1, where it stands).
    ''' </summary>
    Public Function odatareader(commandx As Object, Optional tipo2 As String = "")
        ' The provider key comes from tipo2 when it is given. Otherwise it comes from
        ' acha_conexao, with the command's connection string as the fallback section. tipo_nome
        ' and acha_tipoc then apply, as they do in ocommand.
        Dim tipo As String = ""
        If Trim(tipo2) <> "" Then
            tipo = tipo2
        Else
            tipo = acha_conexao(commandx.connection.ConnectionString)
        End If
        tipo = acha_tipoc(tipo_nome(tipo))
        Select Case LCase(tipo)
            Case "oledb"
                Dim dr As System.Data.OleDb.OleDbDataReader = commandx.executereader
                odatareader = dr
            Case "mysqlclient", "sqlite", "oracleclient", "postgreclient"
                Dim dr As Devart.Data.Universal.UniDataReader = commandx.executereader
                odatareader = dr
            Case "firebirdclient"
                Dim dr As FirebirdSql.Data.FirebirdClient.FbDataReader = commandx.executereader
                odatareader = dr
            Case "sqlclient"
                Dim dr As System.Data.SqlClient.SqlDataReader = commandx.ExecuteReader
                odatareader = dr
            Case Else
                Dim dr As System.Data.Odbc.OdbcDataReader = commandx.ExecuteReader
                odatareader = dr
        End Select
    End Function
    ''' <summary>
    ''' Writes "&lt;time&gt; Nome= &lt;name&gt; &lt;x1&gt;&lt;x2&gt;" to
    ''' log\log_&lt;projeto&gt;.txt; x1 and x2 are joined without a space. Logging is on only when
    ''' desativar_log in the general config is present and not "True", because a missing key counts
    ''' as "True". limpa = "limpa" starts the file anew.
    ''' </summary>
    Public Sub grava_log(ByVal name As String, x1 As String, Optional x2 As String = "", Optional ByVal limpa As String = "")
        If Trim(INI.INIRead(spathg, "geral", "desativar_log", "True")) <> "True" Then
            If Not Directory.Exists(pastaprojeto & "\log") Then
                Directory.CreateDirectory(pastaprojeto & "\log")
            End If
            If File.Exists(pastaprojeto & "\log\log_" & projeto & ".txt") Then
                Dim lw As String = File.GetLastWriteTime(pastaprojeto & "\log\log_" & projeto & ".txt")
                If IsDate(lw) Then
                    ' The log covers one day. When the file was last written before today, it is
                    ' recreated with this entry.
                    If CDate(lw) < Now.Date Then
                        limpa = "limpa"
                    End If
                End If
            End If
            If limpa = "limpa" Then
                Dim sw1 As TextWriter = TextWriter.Synchronized(File.CreateText(pastaprojeto & "\log\log_" & projeto & ".txt"))
                sw1.WriteLine(Now & " " & "Nome= " & name & " " & x1 & x2)
                sw1.Close()
            Else
                Dim sw As TextWriter = TextWriter.Synchronized(File.AppendText(pastaprojeto & "\log\log_" & projeto & ".txt"))
                sw.WriteLine(Now & " " & "Nome= " & name & " " & x1 & x2)
                sw.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Logs to loginicial_&lt;projeto&gt;.txt. With limpa = "limpa", both that file and the daily
    ''' log_&lt;projeto&gt;.txt are recreated holding this entry; otherwise only the initial log is
    ''' appended to.
    ''' </summary>
    Public Sub grava_log_inicial(ByVal name As String, x1 As String, x2 As String, Optional ByVal limpa As String = "")
        If Trim(INI.INIRead(spathg, "geral", "desativar_log", "True")) <> "True" Then
            If Not Directory.Exists(pastaprojeto & "\log") Then
                Directory.CreateDirectory(pastaprojeto & "\log")
            End If
            If limpa = "limpa" Then
                Dim sw As TextWriter = TextWriter.Synchronized(File.CreateText(pastaprojeto & "\log\loginicial_" & projeto & ".txt"))
                sw.WriteLine(Now & " " & "Nome= " & name & " " & x1 & x2)
                sw.Close()
                Dim sw1 As TextWriter = TextWriter.Synchronized(File.CreateText(pastaprojeto & "\log\log_" & projeto & ".txt"))
                sw1.WriteLine(Now & " " & "Nome= " & name & " " & x1 & x2)
                sw1.Close()
            Else
                Dim sw As TextWriter = TextWriter.Synchronized(File.AppendText(pastaprojeto & "\log\loginicial_" & projeto & ".txt"))
                sw.WriteLine(Now & " " & "Nome= " & name & " " & x1 & x2)
                sw.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the serial log log_serial_&lt;projeto&gt;.txt whatever desativar_log says. A "limpa"
    ''' call overwrites the file with a timestamped line. Appended lines carry no time and have
    ''' spaces between their parts.
    ''' </summary>
    Public Sub grava_logs(ByVal name As String, x1 As String, x2 As String, Optional ByVal limpa As String = "")
        If Not Directory.Exists(pastaprojeto & "\log") Then
            Directory.CreateDirectory(pastaprojeto & "\log")
        End If
        If limpa = "limpa" Then
            Dim sw As New System.IO.StreamWriter(pastaprojeto & "\log\log_serial_" & projeto & ".txt", False)
            sw.WriteLine(Now & " " & "Nome= " & name & " " & x1 & x2)
            sw.Close()
        Else
            Dim sw As New System.IO.StreamWriter(pastaprojeto & "\log\log_serial_" & projeto & ".txt", True)
            sw.WriteLine(name & " " & x1 & " " & x2)
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Builds the active connection string. It starts from the project's stringODBC. That value is
    ''' replaced by the general one when conexgeral is True and the general value is non-blank, and
    ''' by StringODBC from the _conexao.ini file when dconexao is True. The tokens propath, path
    ''' (the startup folder) and #pass1# (from the command line) are then filled in.
    ''' </summary>
    Public Function xstring(Optional ByVal promodulo1 As String = "") As String
        Dim string1 As String
        string1 = INI.INIRead(sPath, projeto, "stringODBC", "", True, False)
        ' With sempregravar True, the value just read is written back under the same key.
        If Trim(INI.INIRead(sPath, projeto, "sempregravar", "False")) = "True" Then
            INI.INIWrite(sPath, projeto, "stringODBC", string1, True)
        End If
        If Trim(INI.INIRead(spathg, "geral", "conexgeral", "")) = "True" Then
            Dim g = Trim(INI.INIRead(spathg, "geral", "stringODBC", ""))
            If Trim(g) <> "" Then
                string1 = g
            End If
        End If
        If dconexao = True Then
            ' Dropping the last four characters of sPath removes ".ini", so config.ini becomes
            ' config_conexao.ini. The string built so far is the default when the key is absent.
            string1 = INI.INIRead(Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini", projeto, "StringODBC", string1, 0, 0)
        End If
        ' For a select, promodulo1 is cut down to the text between "from" and "where" (or
        ' "group"): "select a from t1 where x=1" gives "t1". That text goes to pparceiro, which
        ' returns the folder unchanged.
        If InStr(LCase(promodulo1), "select") > 0 Then
            Dim temp = promodulo1
            Dim a_from = InStr(LCase(promodulo1), "from")
            Dim p_where = InStr(LCase(promodulo1), "where")
            If p_where = 0 Then
                p_where = InStr(LCase(promodulo1), "group")
            End If
            If p_where = 0 Then
                p_where = Len(temp)
            End If
            promodulo1 = Trim(Mid(promodulo1, a_from + 4, p_where - a_from - 4))
        End If
        ' propath must be replaced before path; otherwise the path step would rewrite the tail of
        ' each "propath" token.
        string1 = Replace(string1, "propath", propath)
        string1 = Replace(string1, "path", pparceiro(pastaprojeto, promodulo1))
        If InStr(LCase(string1), "#pass1#") > 0 Then
            Dim acha As Object = Split(commandline, "/")
            string1 = string1.Replace("#pass1#", acha_pass(acha))
        End If
        Return string1
    End Function
    Public Function pparceiro(ByVal pat As String, Optional ByVal promodulo1 As String = "") As String
        Return pat
    End Function
    ''' <summary>
    ''' Returns the text from the seventh character of the first segment containing "pass1", so
    ''' "pass1=xyz" gives "xyz"; it returns "" when no segment matches. Because the command line is
    ''' split on "/", the value cannot contain "/".
    ''' </summary>
    Public Function acha_pass(x() As String) As String
        Dim cpass As String = ""
        For i As Integer = 0 To UBound(x)
            If InStr(LCase(x(i)), "pass1") > 0 Then
                cpass = Mid(x(i), 7)
                Exit For
            End If
        Next
        Return cpass
    End Function
    ''' <summary>
    ''' Returns the page whose trimmed caption equals nome exactly, or Nothing. The loop does not
    ''' stop at a match, so with duplicate captions the last page wins.
    ''' </summary>
    Public Function acha_tab(ByVal nome As String) As DevExpress.XtraTab.XtraTabPage
        Dim xtabp As DevExpress.XtraTab.XtraTabPage = Nothing
        For i As Integer = 0 To nform.TabControl1.TabPages.Count - 1
            If Trim(nform.TabControl1.TabPages(i).Text) = Trim(nome) Then
                xtabp = nform.TabControl1.TabPages(i)
            End If
        Next
        Return xtabp
    End Function
    ''' <summary>
    ''' Returns the index of the first page whose caption matches nome, ignoring case and outer
    ''' spaces, or -1.
    ''' </summary>
    Public Function acha_tabi(ByVal nome As String) As Integer
        Dim vi As Integer = -1
        For i As Integer = 0 To nform.TabControl1.TabPages.Count - 1
            If Trim(LCase(nform.TabControl1.TabPages(i).Text)) = Trim(LCase(nome)) Then
                vi = i
                Exit For
            End If
        Next
        Return vi
    End Function
    ''' <summary>
    ''' Returns, as text, the first index from 1 to 100 whose vnometab entry equals nome, or "-1".
    ''' Blank entries never match.
    ''' </summary>
    Public Function acha_tabn(ByVal nome As String) As String
        Dim ix As String = -1
        For i As Integer = 1 To 100
            Dim t1 As String = vnometab(i)
            If Trim(nome) = Trim(t1) And Trim(t1) <> "" Then
                ix = Trim(i)
                Exit For
            End If
        Next
        Return ix
    End Function
    ''' <summary>
    ''' Reports when the current tab's cached spreadsheet,
    ''' temp\&lt;login&gt;_&lt;projeto&gt;_TabpageN_.xlsx, was last written, as long date and long
    ''' time text. It returns "(nunca carregado)" when the file is absent.
    ''' </summary>
    Public Function farquivo() As String
        Dim nome As String = If(GlobalVariables.LoginName & "_" & projeto & "_" & CurrentTabFolder() & "_", "")
        Dim acessoarq As String = pastaprojeto & "\temp\" & nome & ".xlsx"
        Dim tult As String
        If File.Exists(acessoarq) Then
            Dim fi As IO.FileInfo
            fi = My.Computer.FileSystem.GetFileInfo(acessoarq)
            tult = CDate(fi.LastWriteTime.ToLongDateString) & " " & fi.LastWriteTime.ToLongTimeString

        Else
            tult = "(nunca carregado)"
        End If
        Return tult
    End Function
    ''' <summary>
    ''' Per-project config files under Configs are named from projeto at call time, so they follow
    ''' any later change of project.
    ''' </summary>
    Public Function pconfigp() As String
        Return pastaprojeto & "\Configs\configp_" & projeto & ".ini"
    End Function
    Public Function pconfig() As String
        Return pastaprojeto & "\Configs\config_" & projeto & ".ini"
    End Function
    ''' <summary>
    ''' Returns the layout.ini of dll_tab when dll_tab is set, otherwise that of the selected tab.
    ''' It stores the result in vpath and the tab folder in vvpath.
    ''' </summary>
    Public Function vpathf(Optional ByVal n As Integer = 0) As String
        Dim vret As String
        If Trim(dll_tab) <> "" Then
            vret = pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(dll_tab) & "\layout.ini"
        Else
            ' The 1 = 1 term makes this branch run whenever dll_tab is blank, so vpath and vvpath
            ' are refreshed from the selected tab on each call.
            If Trim(vpath) = "" Or n = 1 Or 1 = 1 Then
                Dim ta As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
                vvpath = pastaprojeto & "\" & pasta & "\ini\" & ta
                vret = pastaprojeto & "\" & pasta & "\ini\" & ta & "\layout.ini"
                vpath = vret
            Else
                vret = vpath
            End If
        End If
        Return vret
    End Function
    ''' <summary>
    ''' Wraps commandx in the data adapter of its provider. The type comes from tipo2 when given,
    ''' otherwise from acha_conexao; unlike ocommand, no tipo_nome override is applied. Errors show
    ''' a message unless temporodizio is numeric and modo is not "desenv", and Nothing is returned.
    ''' </summary>
    Public Function odataadapter(ByVal commandx As Object, Optional tipo As String = "", Optional conx As String = "", Optional tipo2 As String = "")
        Try
            Dim maparq As String
            Dim x As String
            Dim tbarq1 As String
            x = ""
            tbarq1 = sPath
            maparq = projeto
            If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", 0, 0)) = "True" Then
                tbarq1 = spathg
                maparq = "geral"
            End If
            Dim xcx As String = ""
            If commandx.connection IsNot Nothing Then
                xcx = commandx.connection.ConnectionString
            End If
            Dim stipoeditor As String = ""
            If Trim(tipo2) <> "" Then
                stipoeditor = acha_tipoc(tipo2)
            Else
                stipoeditor = acha_conexao()
            End If
            stipoeditor = acha_tipoc(stipoeditor)
            Select Case LCase(stipoeditor)
                Case "oledb"
                    Return New OleDbDataAdapter(commandx)
                Case "mysqlclient"
                    Return New Devart.Data.Universal.UniDataAdapter(commandx)
                Case "sqlite"
                    Return New Devart.Data.Universal.UniDataAdapter(commandx)
                Case "oracleclient"
                    Return New Devart.Data.Universal.UniDataAdapter(commandx)
                Case "hana"
                    Return New Sap.Data.Hana.HanaDataAdapter(commandx)
                Case "postgreclient"
                    Return New Devart.Data.Universal.UniDataAdapter(commandx)
                Case "firebirdclient"
                    Return New FirebirdSql.Data.FirebirdClient.FbDataAdapter(commandx)
                Case "sqlclient"
                    Return New System.Data.SqlClient.SqlDataAdapter(commandx)
                Case Else
                    Return New Odbc.OdbcDataAdapter(commandx)
            End Select
        Catch ex As Exception
            If Not (IsNumeric(temporodizio) And modo <> "desenv") Then
                MessageBox.Show(Form.ActiveForm, "erro(Odtadapter)= " & ex.Message)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Creates a command of the provider's class for query1 on connx, or an empty command when
    ''' connx is Nothing. The type comes from tipo2 or acha_conexao and then passes through
    ''' tipo_nome and acha_tipoc. Because of tipo_nome, a nomeconexao command-line argument replaces
    ''' even an explicit tipo2.
    ''' </summary>
    Public Function ocommand(Optional ByVal query1 As String = "", Optional ByVal connx As Object = Nothing, Optional tipo As String = "", Optional ByVal strin As String = "", Optional tipo2 As String = "", Optional ByVal etl As String = "") As Object
        Try
            Dim xcx As String
            Dim tbarq1 As String
            tbarq1 = sPath
            xcx = projeto
            Dim maparq As String
            connstring()
            If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", 0, 0)) = "True" Then
                tbarq1 = spathg
                xcx = "geral"
            End If
            Dim xct As String = ""
            If connx IsNot Nothing And tipo2 = "" Then
                xct = connx.ConnectionString
            End If
            Dim stipoeditor As String = ""
            If Trim(tipo2) <> "" Then
                stipoeditor = tipo2
            Else
                stipoeditor = acha_conexao()
            End If
            stipoeditor = tipo_nome(stipoeditor)
            stipoeditor = acha_tipoc(stipoeditor)
            Select Case LCase(stipoeditor)
                Case "oledb"
                    If connx IsNot Nothing Then
                        Return New OleDbCommand(query1, connx)
                    End If
                    Return New OleDbCommand
                Case "mysqlclient", "sqlite"
                    If connx IsNot Nothing Then
                        ' The universal command takes a typed UniConnection, so connx is converted
                        ' first; a connection of another class raises and goes to the catch.
                        Dim s As Devart.Data.Universal.UniConnection = connx
                        Return New Devart.Data.Universal.UniCommand(query1, s)
                    End If
                    Return New Devart.Data.Universal.UniCommand
                Case "sybase"
                    If connx IsNot Nothing Then
                        Dim s As Sap.Data.SQLAnywhere.SAConnection = connx
                        Return New Sap.Data.SQLAnywhere.SACommand(query1, s)
                    End If
                    Return New Sap.Data.SQLAnywhere.SACommand
                Case "oracleclient"
                    If connx IsNot Nothing Then
                        Dim s As Devart.Data.Universal.UniConnection = connx
                        Return New Devart.Data.Universal.UniCommand(query1, s)
                    End If
                    Return New Devart.Data.Universal.UniCommand
                Case "postgreclient"
                    If connx IsNot Nothing Then
                        Return New Devart.Data.Universal.UniCommand(query1, connx)
                    End If
                    Return New Devart.Data.Universal.UniCommand
                Case "firebirdclient"
                    If connx IsNot Nothing Then
                        Return New FirebirdSql.Data.FirebirdClient.FbCommand(query1, connx)
                    Else
                        Return New FirebirdSql.Data.FirebirdClient.FbCommand
                    End If
                Case "hive", "advantageclient"
                    If connx IsNot Nothing Then
                    End If
                Case "sqlclient"
                    If connx IsNot Nothing Then
                        Return New SqlClient.SqlCommand(query1, connx)
                    End If
                    Return New SqlClient.SqlCommand
                Case Else
                    If connx IsNot Nothing Then
                        Dim s As Odbc.OdbcConnection = connx
                        Return New Odbc.OdbcCommand(query1, s)
                    Else
                        Return New Odbc.OdbcCommand
                    End If
            End Select
            ' Reached from the hive and advantageclient case, which creates no command.
            Return Nothing
        Catch ex As Exception
            ' Outside ETL mode the error is shown and Nothing returned. In ETL mode it is logged and
            ' mailed, and End stops the process.
            If isetl Then
                grava_log_etl("erro ao executar comando ETL: " & query1, "", ex.Message, etl)
                nform.email(7, "Ocorreu erro ao executar comando ETL! " & query1 & " " & ex.Message, etl)
                End
            ElseIf Not (IsNumeric(temporodizio) And modo <> "desenv") Then
                MessageBox.Show(Form.ActiveForm, "Erro ocommand: " & ex.Message)
            End If
        End Try
    End Function
    ''' <summary>
    ''' Appends to log\etl_&lt;nome&gt;.txt, one file per ETL name, whatever desativar_log says.
    ''' </summary>
    Public Sub grava_log_etl(ByVal name As String, x1 As String, x2 As String, ByVal nome As String)
        If Not Directory.Exists(pastaprojeto & "\log") Then
            Directory.CreateDirectory(pastaprojeto & "\log")
        End If
        Dim sw As TextWriter = TextWriter.Synchronized(File.AppendText(pastaprojeto & "\log\etl_" & nome & ".txt"))
        sw.WriteLine(Now & " " & "Nome= " & name & " " & x1 & x2)
        sw.Close()
    End Sub
    ''' <summary>
    ''' Maps the display names returned by acha_conexao to provider keys. Matching is
    ''' case-sensitive. Any other text, including keys that are already mapped, passes through
    ''' unchanged, so calling it twice gives the same result.
    ''' </summary>
    Public Function acha_tipoc(ByVal txt As String) As String
        Select Case txt
            Case "ODBC" : Return "odbc"
            Case "OLEDB" : Return "oledb"
            Case "SQL" : Return "sqlclient"
            Case "MySQL" : Return "mysqlclient"
            Case "Hana" : Return "hana"
            Case "Postgre" : Return "postgreclient"
            Case "Firebird" : Return "firebirdclient"
            Case "Hive" : Return "hive"
            Case "SQLite" : Return "sqlite"
            Case "Advantage" : Return "advantageclient"
            Case "Oracle" : Return "oracleclient"

        End Select
        Return txt
    End Function

    ''' <summary>
    ''' Returns tipo1 unless the command line splits into at least three "/" segments and one of
    ''' them contains "nomeconexao". That segment names a connection from its 13th character on:
    ''' "nomeconexao=x1" gives "x1". If the project's x1_nomeconexao key decrypts to "Conexão do
    ''' Projeto", the type comes from acha_conexao with that name. Otherwise it is the decrypted
    ''' tipo_stringODBC of section x1.
    ''' </summary>
    Public Function tipo_nome(ByVal tipo1 As String) As String
        Dim pconexao As String
        tipo_nome = tipo1
        Dim vt
        vt = Split(commandline, "/")
        vt = Split(commandline, "/")
        If UBound(vt) >= 2 Then
            For i As Integer = 0 To UBound(vt)
                If InStr(LCase(vt(i)), "nomeconexao") > 0 Then
                    pconexao = Mid(vt(i), 13) ' pasta
                    If decifrar(INI.INIRead(sPath, projeto, pconexao & "_nomeconexao", String.Empty, 0, 0)) = "Conexão do Projeto" Then
                        tipo_nome = acha_conexao(pconexao)
                    Else
                        tipo_nome = decifrar(INI.INIRead(sPath, pconexao, "tipo_stringODBC", "", 0, 0))
                    End If
                    Exit For
                End If
            Next
        End If
        Return tipo_nome
    End Function
    ''' <summary>
    ''' Follows the same command-line rule as tipo_nome, but for the connection string. Without a
    ''' nomeconexao segment the result is xstring(). A project connection gives the decrypted
    ''' project stringODBC with "path" replaced by the startup folder. Any other connection gives
    ''' the decrypted nome_stringODBC of the named section.
    ''' </summary>
    Public Function connstring() As String
        Dim pconexao As String
        connstring = xstring()
        Dim vt
        vt = Split(commandline, "/")
        vt = Split(commandline, "/")
        If UBound(vt) >= 2 Then
            For i As Integer = 0 To UBound(vt)
                If InStr(LCase(vt(i)), "nomeconexao") > 0 Then
                    pconexao = Mid(vt(i), 13) ' pasta
                    If decifrar(INI.INIRead(sPath, projeto, pconexao & "_nomeconexao", String.Empty, 0, 0)) = "Conexão do Projeto" Then
                        connstring = Trim(Replace(decifrar(INI.INIRead(sPath, projeto, "stringODBC")), "path", pastaprojeto))
                    Else
                        connstring = decifrar(INI.INIRead(sPath, pconexao, "nome_stringODBC", String.Empty, 0, 0))
                    End If
                    Exit For
                End If
            Next
        End If
        Return connstring
    End Function
    ''' <summary>
    ''' Creates a connection of the provider's class without opening it. For PostgreSQL and SQLite a
    ''' provider clause is appended unless one is already present. For Oracle and MySQL,
    ''' ";Direct=True;provider=" plus the type without "client" is appended unless "direct" already
    ''' appears, so "mysqlclient" gives provider=mysql. If conexao is still blank after this,
    ''' connstring() supplies it.
    ''' </summary>
    Public Function oconexao(Optional ByVal conexao As String = "", Optional ByVal tipo As String = "", Optional ByVal tipo1 As String = "", Optional ByVal etl As String = "", Optional ByVal vlogin As String = "")
        Dim tipo_nome1 As String = tipo_nome(tipo1)
        If InStr(LCase(tipo_nome1), "postgre") > 0 And InStr(LCase(conexao), "provider=") = 0 Then 'ver se é pg
            conexao = conexao & ";provider=postgreSQL"
        ElseIf InStr(LCase(tipo_nome1), "sqlite") > 0 And InStr(LCase(conexao), "provider=") = 0 Then
            conexao = conexao & ";provider=sqlite"
        ElseIf (InStr(LCase(tipo_nome1), "oracle") > 0 Or InStr(LCase(tipo_nome1), "mysql") > 0) And InStr(LCase(conexao), "direct") = 0 Then
            conexao = conexao & ";Direct=True" & ";provider=" & Replace(tipo_nome1, "client", "")
        End If
        Dim x As String = IIf(Trim(conexao) = "", connstring(), conexao)
        Try
            Dim stipoeditor As String = ""
            ' An explicit tipo1 chooses the class directly. Only when it is absent can a
            ' nomeconexao command-line argument decide the class through tipo_nome.
            If Trim(tipo1) <> "" Then
                stipoeditor = tipo1
                stipoeditor = acha_tipoc(stipoeditor)
            Else
                stipoeditor = acha_conexao()
                stipoeditor = tipo_nome(stipoeditor)
                stipoeditor = acha_tipoc(stipoeditor)
            End If
            Select Case LCase(stipoeditor)
                Case "oledb"
                    Return New OleDbConnection(x)
                Case "mysqlclient", "sqlite", "oracleclient", "postgreclient"
                    Return New Devart.Data.Universal.UniConnection(x)
                Case "sybase"
                    Return New Sap.Data.SQLAnywhere.SAConnection(x)
                Case "hana"
                    Return New Sap.Data.Hana.HanaConnection(x)
                Case "firebirdclient"
                    Return New FirebirdSql.Data.FirebirdClient.FbConnection(x)
                Case "hive", "advantageclient"
                    ' Callers get Nothing for these two types and must not try to open it.
                    Return Nothing
                Case "sqlclient"
                    Return New System.Data.SqlClient.SqlConnection(x)
                Case Else
                    Return New Odbc.OdbcConnection(x)
            End Select
        Catch ex As Exception
            ' During the splash login, failures return Nothing without any message.
            If vlogin = "splash" Then
                Return Nothing
            End If
            If Not isetl Then
                If Not (IsNumeric(temporodizio) And modo <> "desenv") Then
                    MessageBox.Show(Form.ActiveForm, "Erro oconexao: " & ex.Message)
                End If
            Else
                ' In ETL mode the failure is logged and mailed, and End then stops the process.
                grava_log_etl("erro ao abrir conexao ETL", "", ex.Message, etl)
                nform.email(7, "Ocorreu erro ao abrir conexao ETL! " & ex.Message, etl)
                End
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns an empty command for the first provider flag set to "True". The order differs from
    ''' acha_conexao: oledb is tested before sqlclient, so with both flags set this gives an
    ''' OleDbCommand while acha_conexao reports "SQL". Only the oledb, mysqlclient and sqlclient
    ''' tests follow conexgeral to spathg; the other tests read sPath under the same section name.
    ''' </summary>
    Public Function ocommand1() As Object 'select
        Dim maparq As String
        Dim tbarq1 As String
        tbarq1 = sPath
        maparq = projeto
        If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", 0, 0)) = "True" Then
            tbarq1 = spathg
            maparq = "geral"
        End If
        If INI.INIRead(tbarq1, maparq, "oledb", "", 0, 0) = "True" Then
            Return New OleDbCommand
        ElseIf INI.INIRead(tbarq1, maparq, "mysqlclient", "", 0, 0) = "True" Or INI.INIRead(sPath, maparq, "sqlite", "", 0, 0) = "True" Then
            Return New Devart.Data.Universal.UniCommand
        ElseIf INI.INIRead(sPath, maparq, "hana", "", 0, 0) = "True" Then
            Return New Sap.Data.Hana.HanaCommand
        ElseIf INI.INIRead(sPath, maparq, "oracleclient", "", 0, 0) = "True" Then
            Return New Devart.Data.Universal.UniCommand
        ElseIf INI.INIRead(sPath, maparq, "postgreclient", "", 0, 0) = "True" Then
            Return New Devart.Data.Universal.UniCommand
        ElseIf INI.INIRead(sPath, maparq, "firebirdclient", "", 0, 0) = "True" Then
            Return New FirebirdSql.Data.FirebirdClient.FbCommand
        ElseIf INI.INIRead(tbarq1, maparq, "sqlclient", "", 0, 0) = "True" Then
            Return New SqlClient.SqlCommand
        Else
            Return New Odbc.OdbcCommand
        End If
    End Function
End Module
