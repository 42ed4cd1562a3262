' Holds the application's shared session state (config paths, current project, screen, tab and UI
' references) and the helpers that the forms call on it. A database provider is chosen from flags
' in the project or general INI file. acha_conexao picks a short label, tipo_nome may replace it
' from the command line, and acha_tipoc turns it into a provider key. oconexao, ocommand,
' odataadapter and odatareader switch on that key to build matching objects, while xstring and
' connstring supply the connection string. Other helpers use per-screen INI files under ajuda\INI
' to translate control texts, add help tooltips and build a tutorial menu, and write text logs and
' an SQLite audit row. pastaprojeto, sPath and projeto must be set before most of these run.
Imports System.Security.Cryptography
Imports System.Text

Module Module1
    ''' <summary>
    ''' Name of the last screen loaded by tutorial or idioma; mousec uses it to find the manual file
    ''' when a help label is clicked.
    ''' </summary>
    Dim vdep As String = ""
    Dim VB_Name As Object = "modCloseBtn"
    ''' <summary>
    ''' commandline is split on "/" by tipo_nome, connstring and xstring to find the "nomeconexao"
    ''' and "pass1" arguments; sPath is the project config INI that most settings are read from.
    ''' </summary>
    Public tipou, vvpath, conexaou, sqlu, sqlup, commandline, sPath As String, sPath1 As String
    Public gmanual As String()
    Public gtela As String
    Public vgauge As String
    Public vcarrega As Boolean, free As Boolean = False
    Public memoria, memoria1 As String
    Public vpath As String
    Public vmenu As Boolean
    Public clines As String() = Nothing
    Public cclines As String = ""
    Public slines As String = ""
    Public lines As String() = Nothing
    ''' <summary>
    ''' Slots 1 to 100 hold tab captions; the slot number is the tab's folder number, which
    ''' acha_tabn returns and which CurrentTabFolder and vpathf turn into "TabpageN".
    ''' </summary>
    Public vnometab(100) As String
    Public propath As String = ""
    Public dll_tab As String = ""
    Public dll_id As String = ""
    Public dtorig As String = ""
    ''' <summary>
    ''' Set once when the module initialises, as the current time converted to text.
    ''' </summary>
    Public dtult As String = Now()
    ''' <summary>
    ''' When True, xstring takes the connection string from a "_conexao.ini" file next to sPath
    ''' instead of from sPath itself.
    ''' </summary>
    Public dconexao As Boolean = False
    ''' <summary>
    ''' Root for every file path this module builds: configs, images, help, logs and the audit
    ''' database.
    ''' </summary>
    Public pastaprojeto As String = Application.StartupPath
    ''' <summary>
    ''' General config; when its "conexgeral" key is "True", provider and connection lookups read
    ''' the "geral" section here instead of the project section.
    ''' </summary>
    Public spathg As String = pastaprojeto & "\Configs\config_geral.ini"
    ''' <summary>
    ''' When True, errors in oconexao and ocommand are written to the ETL log and emailed, and the
    ''' process ends instead of showing a message box.
    ''' </summary>
    Public isetl As Boolean = False
    Public tbconexaou As Integer = 0
    Public vtfiltro, vtfiltroa, vtfiltrob, vtfiltroc, vtfiltrod, _
    vtfiltroe, vtfiltrof, vtfiltroi, vtfiltroj As String
    Public projeto As String, modo As String, pasta As String
    Public vlabel As Label
    Public namePanel As String
    Public Clabel As ComboBox
    Public Clabell As ListBox
    Public Clookup As DevExpress.XtraEditors.LookUpEdit
    Public calendario As DateTimePicker
    Public iClabell As PictureBox
    Public ggrid As DataGridView
    Public parceiro As String
    ''' <summary>
    ''' Tab page currently being worked on; CurrentTabFolder and vpathf map its caption to a folder
    ''' number through vnometab.
    ''' </summary>
    Public tabp As DevExpress.XtraTab.XtraTabPage
    Public ingrav As Boolean = False
    Public perfildesenvuser, perfildesenv As Boolean
    Public rightcontrol As New Object
    Public vcolumn As String = ""
    Public vcolumn1 As String = ""
    Public vrow As String = ""
    Public vdata As String = ""
    Public sq As String = ""
    Public isweba As Boolean = False
    Public isweb As Boolean = False
    Public asistema As String = ""
    ''' <summary>
    ''' The project's main form, as the forms shared with FenraVel (004) name it: here the one form1.
    ''' </summary>
    Public ReadOnly Property nform As form1
        Get
            Return form1
        End Get
    End Property
    Public clogin As String = ""
    Public cpass As String = ""

    ''' <summary>
    ''' Encrypts through ClsCrypto with the flag set to True; decifrar makes the same call with
    ''' False.
    ''' </summary>
    Public Function cifrar(ByVal txt As String) As String
        Dim cr As New ClsCrypto
        Dim t As String
        t = cr.clsCrypto(txt, True)
        Return t
    End Function
    'Initialising the API Return Constants
    Private Const SC_CLOSE = &HF060&
    Private Const MIIM_STATE = &H1&
    Private Const MIIM_ID = &H2&
    Private Const MFS_GRAYED = &H3&
    Private Const WM_NCACTIVATE = &H86&

    'Declaring The Api methods
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias _
                                            "GetVolumeInformationA" _
                                            (ByVal lpRootPathName As String, _
                                             ByVal lpVolumeNameBuffer As String, _
                                             ByVal nVolumeNameSize As Long, _
                                             ByVal lpVolumeSerialNumber As Long, _
                                             ByVal lpMaximumComponentLength As Long, _
                                             ByVal lpFileSystemFlags As Long, _
                                             ByVal lpFileSystemNameBuffer As String, _
                                             ByVal nFileSystemNameSize As Long) As Long


    ''' <summary>
    ''' Returns the form icon. It first tries the file named by "icone_padrao" in
    ''' configs\config1.ini under the images folder, then images\&lt;projeto&gt;.ico. If the second
    ''' file fails to load, the exception is swallowed. If neither file exists, the function returns
    ''' Nothing.
    ''' </summary>
    Function fico() As Icon
        Dim pathicone As String

        Dim s_path As String = pastaprojeto & "\configs\config1.ini"
        Dim vicone As String = INIRead(s_path, "Section", "icone_padrao")

        If System.IO.File.Exists(pastaprojeto & "\images\" & vicone) Then
            Dim ic As New Icon(pastaprojeto & "\images\" & vicone)
            Return ic
        End If

        If System.IO.File.Exists(pastaprojeto & "\images\" & projeto & ".ico") Then
            Dim pathi As String = "images\"
            Dim icfiltro As Icon
            If System.IO.File.Exists(pastaprojeto & "\" & pathi & projeto & ".ico") Then
                Try
                    icfiltro = New Icon(pastaprojeto & "\" & pathi & projeto & ".ico")

                    fico = icfiltro
                Catch ex As Exception

                End Try
            End If
        End If

    End Function
    ''' <summary>
    ''' Returns the input unchanged when ClsCrypto throws, so text that was never encrypted comes
    ''' back as is.
    ''' </summary>
    Function decifrar(ByVal txt As String) As String
        Try
            Dim cr As New ClsCrypto
            Dim t As String
            t = cr.clsCrypto(txt, False)
            decifrar = t
            Exit Function
        Catch ex As Exception
            decifrar = txt
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Finds whether another control already uses id txt. It scans tabpage1 to tabpageN layout.ini
    ''' files, where N is the project's "tabpages" key, and returns "section (TabpageK)" for the
    ''' first other section with a non-empty value and that id. It returns "" when there is none.
    ''' For example, with txt "10", g "Tabpage2" and tb "lbl1", a section lbl3 with id 10 on tab 1
    ''' gives "lbl3 (Tabpage1)".
    ''' </summary>
    Public Function acha_id(ByVal txt As String, g As String, tb As String) As String
        Dim posfim As Integer
        Dim line_read As String
        Dim nomegrupo As String
        Dim tpages As String
        Dim s_path As String
        acha_id = ""
        s_path = pconfig()
        tpages = INIRead(s_path, projeto, "tabpages")

        nomegrupo = ""

        line_read = ""
        Dim i As Integer
        ' Val of a missing or non-numeric "tabpages" value gives 0, so no tab is scanned and the
        ' result stays "".
        For i = 1 To Val(tpages)

            Dim conf As String = pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(i) & "\layout.ini"

            If System.IO.File.Exists(pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(i) & "\layout.ini") Then

                Dim file As System.IO.StreamReader
                file = System.IO.File.OpenText(conf)
                Do While file.Peek <> -1
                    line_read = file.ReadLine()

                    ' A section header "[abc]" gives posfim 5, and Mid(line, 2, 3) yields "abc";
                    ' each section's keys are then read back through INIRead rather than from the
                    ' following lines.
                    If Mid(line_read, 1, 1) = "[" Then
                        posfim = InStr(line_read, "]")
                        nomegrupo = Trim(Mid(line_read, 2, posfim - 2))

                        If Trim(INIRead(conf, nomegrupo, "value")) <> "" Then
                            If Trim(INIRead(conf, nomegrupo, "id")) = Trim(txt) Then
                                ' Only the very section being edited (same name on the same tab)
                                ' is skipped; the same id under another name, or on another tab,
                                ' counts as a clash.
                                If Trim(tb) <> Trim(nomegrupo) _
                                    Or Trim(g) <> Trim("Tabpage" & Trim(i)) Then
                                    ' The reader is closed before the early return so the layout
                                    ' file is not left locked.
                                    file.Close()
                                    acha_id = nomegrupo & " (Tabpage" & Trim(i) & ")"
                                    Exit Function
                                End If
                            End If
                        End If
                    End If
                Loop
                file.Close()
            End If
        Next i

    End Function
    ''' <summary>
    ''' Counts working days (Monday to Friday, minus holidays) of a month chosen by a query. D must
    ''' contain "select", otherwise 0 is returned. Hyphens in the query become commas before
    ''' form1.ExecutaSQLDataTable runs it. With two result columns (month, year), the count covers
    ''' the whole month. With three (month, year, day), it stops at that day. Holidays come from the
    ''' project key "feriados_&lt;month&gt;_&lt;year&gt;" as a comma list of day numbers.
    ''' </summary>
    Public Function DiasUteis(ByVal D As String) As Integer

        Dim dtm As DateTime
        Dim udia_n As DateTime
        Dim dt As DataTable
        Dim fecha As TextBox
        If InStr(LCase(D), "select") > 0 Then
            dt = New DataTable

            fecha = New TextBox
            fecha.Text = Replace(D, "-", ",")

            dt = form1.ExecutaSQLDataTable(fecha, xstring(""), "", False, "")

            If dt.Columns.Count = 2 Then
                ' Day 1 plus 45 days always lands in the next month (46 is past 31 days but within
                ' any two months), and day 1 of that month minus one is the last day of the month
                ' read; so a 30-day month yields day 30. Only the last row's date is kept.
                For Each x As DataRow In dt.Rows
                    dtm = DateSerial(x.Item(1).ToString, x.Item(0).ToString, 1)

                    'imprimir a data 45 dias após a data atual, para obter então 
                    'o dia 14 do próximo mês
                    dtm = DateAdd("d", 45, dtm)
                    'imprimir a data do próximo mês subtraindo 1 a partir do dia 1
                    dtm = DateAdd("d", -1, DateSerial(Year(dtm), Month(dtm), 1))
                Next
            Else
                For Each x As DataRow In dt.Rows
                    ' Three-column rows give an exact date, so the count below runs from day 1 to
                    ' that day.
                    dtm = DateSerial(x.Item(1).ToString, x.Item(0).ToString, x.Item(2).ToString)
                Next
            End If
            DiasUteis = 0
            Try

                Dim feriados() As String = Split(INIRead(sPath, projeto, "feriados_" & Month(dtm) & "_" & Year(dtm)), ",")
                Dim i As Integer
                Dim dtr As DateTime

                ' Each day of the month up to dtm.Day is visited once; Weekday uses the default
                ' Sunday-first numbering, so 1 is Sunday and 7 is Saturday.
                For i = 1 To dtm.Day

                    dtr = DateSerial(Year(dtm), Month(dtm), i)

                    Dim x As Integer = 1

                    If Weekday(dtr) = 1 Or Weekday(dtr) = 7 Then
                        x = 0
                    Else

                        ' Holiday entries are compared as trimmed text against the day number, so
                        ' a key value "1, 21" excludes days 1 and 21.
                        For Each feriado As String In feriados
                            If Trim(dtr.Day) = Trim(feriado) Then
                                x = 0
                                Exit For
                            End If
                        Next

                    End If

                    DiasUteis = DiasUteis + x

                Next i

                Return DiasUteis
            Catch ex As Exception
                ' On an error, the message is shown and the function returns the count reached so
                ' far.
                MessageBox.Show(Form.ActiveForm, "Uteis= " & ex.Message)
                Exit Function
            End Try

        Else
            Exit Function
        End If

    End Function


    ''' <summary>
    ''' Converts to String with CStr. When conversion throws, it returns Nothing, or "0" when tipo
    ''' is "num" (the 0 is stored into a String result).
    ''' </summary>
    Public Function snull(ByVal txt As Object, Optional ByVal tipo As String = "") As String
        Try

            snull = CStr(txt)
        Catch ex As Exception
            snull = Nothing
            If tipo = "num" Then
                snull = 0
            End If
        End Try
    End Function
    ''' <summary>
    ''' Maps DBNull to Nothing and passes any other value through unchanged.
    ''' </summary>
    Public Function osnull(ByVal txt As Object) As Object
        Try
            If TypeOf txt Is DBNull Then
                osnull = Nothing

            Else
                osnull = txt

            End If
        Catch ex As Exception
            osnull = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Strips accents by position. Each character of cAcentos found in the input is replaced
    ''' everywhere with the character at the same position in cString; for example "ação" becomes
    ''' "acao". Characters not in the table stay as they are.
    ''' </summary>
    Function fnc_RetiraAcentos(ByVal s As Object)
        'Função para retirar acentos e caracteres especiais
        Dim cString As Object = "cCaaaaaäAAAAAeeeeEEEEiiiiiIIIIooooooOOOOOuuuuUUUU"
        Dim cAcentos As Object = "çÇáàâãaªÁÀÂÃÄëéèêËÉÈÊiíïîìÍÏÌÎöóòôõºÖÓÒÔÕüúùûÜÚÙÛ"
        Dim xS As String = s
        For j As Object = 1 To Len(s)
            For i As Object = 1 To Len(cAcentos)
                ' Matching is tested against the original s, while replacements accumulate in xS,
                ' so a repeated accented letter is simply replaced again with no change.
                If Mid(s, j, 1) = Mid(cAcentos, i, 1) Then
                    xS = Replace(xS, Mid(cAcentos, i, 1), Mid(cString, i, 1))
                End If
            Next
        Next
        fnc_RetiraAcentos = xS      ' retorna a string
    End Function
    ''' <summary>
    ''' Asks the user to confirm a query whose column count does not fit an analysis that expects
    ''' conteudo + numeros columns. It returns True for non-select or blank text, on any error, and
    ''' when the user answers Yes. It returns False only when the user answers No.
    ''' </summary>
    Public Function valida(ByVal sql As String, ByVal conteudo As Integer, ByVal numeros As Integer) As Boolean
        valida = True
        If InStr(LCase(sql), "select") = 0 Then
            Exit Function
        End If
        If Trim(Replace(Replace(sql, vbLf, ""), vbCr, "")) = "" Then
            Exit Function
        End If

        Dim co As Object = Nothing
        Dim leb As Object = Nothing
        Try
            co = oconexao(xstring(""), "", acha_conexao())

            ' ExecutaSQLDataReader opens co itself and returns an open reader; both are closed
            ' right after the schema is read so the connection is not held.
            leb = ExecutaSQLDataReader(form1.repc(form1.repq(sql), "", Nothing, Nothing), xstring(""), acha_conexao(), True, co)

            ' The schema table has one row per result column, so its row count is the query's
            ' column count.
            Dim esquema As DataTable = leb.GetSchemaTable
            leb.close()
            co.close()
            Dim x1 As Integer = esquema.Rows.Count
            Dim x2 As Integer = 0

            ' With conteudo 2 and numeros 1, a 4-column query triggers the prompt, as does a query
            ' reporting 0 columns while 3 are expected.
            If (x1 > (conteudo + numeros) Or (x1 = 0 And (conteudo + numeros) > 0)) Then
                If MsgBox("Atenção, campos superaram o número válido para este tipo de análise: " & _
                          conteudo + numeros & ", reveja sua query!", _
                          MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    valida = False
                    Exit Function

                End If
            End If

        Catch ex As Exception
            If leb IsNot Nothing Then leb.close()
            If co IsNot Nothing Then co.close()
            Exit Function

        End Try


    End Function

    ''' <summary>
    ''' Adds a "Tutorial" menu built from ajuda\INI\&lt;dep&gt;_tutorial.ini, but only when the
    ''' project culture is pt-br. Each non-blank line is "caption|file": the caption becomes a
    ''' submenu item whose Tag holds the file, opened by mcli. A line without "|" throws, and the
    ''' Catch then leaves the menu without the Tutorial item.
    ''' </summary>
    Public Sub tutorial(ByVal x As MenuStrip, dep As String)
        Dim lingua As String = Trim(INIRead(sPath, projeto, "culture", form1.ipadrao))
        If LCase(lingua) <> "pt-br" Then Exit Sub
        Try

            If System.IO.File.Exists(pastaprojeto & "\ajuda\INI\" & dep & "_tutorial.ini") Then
                vdep = dep
                Dim x3 As Integer = 0
                Dim gm() As String = System.IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & dep & "_tutorial.ini", System.Text.Encoding.UTF8)
                ' An existing Tutorial item is removed first, so calling this again for another
                ' screen replaces the menu instead of adding a second one.
                Dim filePopup As ToolStripMenuItem = CType(x.Items.Item("Tutorial"), ToolStripMenuItem)

                If Not (filePopup Is Nothing) Then

                    For iz As Integer = 0 To x.Items.Count - 1
                        If x.Items(iz).Text = "Tutorial" Then
                            x.Items.RemoveAt(iz)
                            Exit For
                        End If
                    Next
                End If
                Dim fileOpenMenuItem As New ToolStripMenuItem("Tutorial")
                Dim font_popup As New Font("Verdana", 9, FontStyle.Regular)
                fileOpenMenuItem.Name = "Tutorial"
                fileOpenMenuItem.Font = font_popup
                fileOpenMenuItem.ForeColor = System.Drawing.SystemColors.HotTrack
                For i = 0 To gm.Length - 1
                    If Trim(gm(i)) <> "" Then
                        Dim vpp() As String = Split(gm(i), "|")
                        Dim fileOpenMenuItem1 As New ToolStripMenuItem(Trim(vpp(0)))
                        fileOpenMenuItem1.Tag = Trim(vpp(1))
                        Dim font_popup1 As New Font("Verdana", 9, FontStyle.Regular)
                        fileOpenMenuItem1.Font = font_popup1
                        fileOpenMenuItem1.ForeColor = System.Drawing.SystemColors.HotTrack
                        fileOpenMenuItem.DropDownItems.Add(fileOpenMenuItem1)

                        AddHandler fileOpenMenuItem1.Click, AddressOf mcli
                    End If
                Next
                x.Items.Add(fileOpenMenuItem)
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the short provider label from the first flag set to "True", checked in a fixed
    ''' order: sqlclient, oledb, mysqlclient, sqlite, postgreclient, firebirdclient, hive,
    ''' advantageclient, oracleclient, odbc. If both sqlclient and oledb are True, "SQL" wins. With
    ''' no flag set, "tipo_stringODBC" is read from the section named by str.
    ''' </summary>
    Public Function acha_conexao(Optional ByVal str As String = "") As String
        Dim s_path1 As String = sPath
        Dim projeto1 As String = projeto
        If Trim(INIRead(spathg, "geral", "conexgeral")) = "True" Then
            s_path1 = spathg
            projeto1 = "geral"
        End If
        If INIRead(s_path1, projeto1, "sqlclient") = "True" Then
            acha_conexao = "SQL"
        ElseIf INIRead(s_path1, projeto1, "oledb") = "True" Then
            acha_conexao = "OLEDB"
        ElseIf INIRead(s_path1, projeto1, "mysqlclient") = "True" Then
            acha_conexao = "MySQL"
        ElseIf INIRead(s_path1, projeto1, "sqlite") = "True" Then
            acha_conexao = "SQLite"
        ElseIf INIRead(s_path1, projeto1, "postgreclient") = "True" Then
            acha_conexao = "Postgre"
        ElseIf INIRead(s_path1, projeto1, "firebirdclient") = "True" Then
            acha_conexao = "Firebird"
        ElseIf INIRead(s_path1, projeto1, "hive") = "True" Then
            acha_conexao = "Hive"
        ElseIf INIRead(s_path1, projeto1, "advantageclient") = "True" Then
            acha_conexao = "Advantage"
        ElseIf INIRead(s_path1, projeto1, "oracleclient") = "True" Then
            acha_conexao = "Oracle"
        ElseIf INIRead(s_path1, projeto1, "odbc") = "True" Then
            acha_conexao = "ODBC"
        Else
            acha_conexao = INIRead(s_path1, str, "tipo_stringODBC")
        End If

    End Function

    ''' <summary>
    ''' Adds help tooltips to a form's controls from ajuda\INI\&lt;dep&gt;_manual.ini, whose lines
    ''' are "text|tooltip|link". A control matches when its text equals a line's first field,
    ''' ignoring case and surrounding spaces. Containers are searched one level down, nested
    ''' containers by recursion, and controls with an Items list have their items checked too. A
    ''' container's own text is not looked up.
    ''' </summary>
    Public Sub manual_translate(ByVal x As Object, dep As String)
        If Not System.IO.File.Exists(pastaprojeto & "\ajuda\INI\" & dep & "_manual.ini") Then
            Exit Sub
        End If
        Dim manual() As String = System.IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & dep & "_manual.ini", System.Text.Encoding.UTF8)

        For Each ob As Object In x.Controls

            Dim v As String = ob.text
            Dim vm As String = ""
            If TypeOf (ob) Is ToolStripComboBox Or TypeOf (ob) Is MenuStrip _
      Or TypeOf (ob) Is StatusStrip Or TypeOf (ob) Is DevExpress.XtraNavBar.NavBarControl Or TypeOf (ob) Is DevExpress.XtraTab.XtraTabControl Or TypeOf (ob) Is DevExpress.Snap.SnapControl _
             Or TypeOf (ob) Is MenuStrip Or TypeOf (ob) Is StatusStrip Or TypeOf (ob) Is DevExpress.XtraNavBar.NavBarControl Or TypeOf (ob) Is GroupBox _
       Or TypeOf (ob) Is TabControl Or TypeOf (ob) Is DevExpress.XtraTab.XtraTabControl _
      Or TypeOf (ob) Is DevExpress.XtraTab.XtraTabPage Or TypeOf (ob) Is Panel Or TypeOf (ob) Is SplitContainer Or TypeOf (ob) Is SplitterPanel Then
                For Each obb As Object In ob.Controls
                    v = obb.text
                    If Trim(v) <> "" Then
                        vm = acha_manual(v, manual)
                        If Trim(vm) <> "" Then
                            seta(obb, vm, manual)
                        End If
                    End If

                    If TypeOf (obb) Is ToolStripComboBox Or TypeOf (obb) Is MenuStrip _
      Or TypeOf (obb) Is StatusStrip Or TypeOf (obb) Is DevExpress.XtraTab.XtraTabControl Or TypeOf (obb) Is DevExpress.Snap.SnapControl _
            Or TypeOf (obb) Is MenuStrip Or TypeOf (obb) Is StatusStrip Or TypeOf (obb) Is GroupBox _
      Or TypeOf (obb) Is TabControl Or TypeOf (obb) Is DevExpress.XtraTab.XtraTabControl _
      Or TypeOf (obb) Is DevExpress.XtraTab.XtraTabPage Or TypeOf (obb) Is Panel Or TypeOf (obb) Is SplitContainer Or TypeOf (obb) Is SplitterPanel Then
                        manual_translate(obb, dep)
                    End If
                    ' Items is reached late-bound; controls without it throw, and the empty Catch
                    ' moves on to the next child.
                    Try
                        If obb.items.Count > 0 Then
                            For i As Integer = 0 To obb.items.count - 1
                                ' Items that have no Text property (such as DevExpress items) are
                                ' read through Caption instead.
                                Try
                                    v = obb.items(i).text
                                Catch ex As Exception
                                    v = obb.items(i).caption

                                End Try

                                If Trim(v) <> "" Then
                                    Dim vm1 As String = acha_manual(v, manual)
                                    If Trim(vm1) <> "" Then
                                        seta(obb.items(i), vm1, manual)
                                    End If
                                End If
                            Next
                        End If
                    Catch ex As Exception

                    End Try


                Next

            Else
                If Trim(v) <> "" Then
                    vm = acha_manual(v, manual)
                    If Trim(vm) <> "" Then
                        seta(ob, vm, manual)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Attaches a balloon tooltip whose title is the control's text and whose body is k, with
    ''' "&lt;BR&gt;" turned into a line break. The text turns blue. If the manual line also has a
    ''' link (third field), the control is underlined and turned navy. Labels get hover and click
    ''' handlers that show a hand cursor and open the link. A GroupBox only gets the tooltip and
    ''' colour.
    ''' </summary>
    Public Sub seta(ByVal controle1 As Object, ByVal k As String, ByVal manual() As String)
        Dim toolTip1 As New ToolTip()

        toolTip1.ToolTipTitle = controle1.text

        toolTip1.UseFading = True
        toolTip1.UseAnimation = True
        toolTip1.ShowAlways = True
        toolTip1.AutoPopDelay = 15000
        toolTip1.InitialDelay = 500
        toolTip1.ReshowDelay = 500
        toolTip1.IsBalloon = True
        k = Replace(k, "<BR>", vbCr)
        toolTip1.SetToolTip(controle1, k)
        Dim strFont As String
        Dim nsize As Integer
        Dim sstyle As FontStyle
        If Trim(k) <> "" Then
            controle1.forecolor = System.Drawing.Color.Blue

        End If
        If TypeOf (controle1) Is GroupBox Then
            Exit Sub
        Else

            Try

                If Trim(acha_manualw(controle1.text, manual)) <> "" Then
                    sstyle = FontStyle.Underline
                    ' The float font size is stored into an Integer, so it is rounded to whole
                    ' points; 8.25 becomes 8.
                    nsize = controle1.Font.Size
                    strFont = controle1.Font.Name

                    Dim fontx As Font = New Font(strFont, nsize, sstyle)
                    controle1.Font = fontx
                    controle1.forecolor = System.Drawing.Color.Navy
                End If

            Catch ex As Exception
            End Try
            If TypeOf (controle1) Is Label Then
                Dim lb As Label = CType(controle1, Label)

                AddHandler lb.MouseHover, AddressOf mouseh
                AddHandler lb.Click, AddressOf mousec
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens the tutorial file kept in the clicked item's Tag, with the ajuda folder as working
    ''' directory.
    ''' </summary>
    Sub mcli(ByVal sender As Object, ByVal e As EventArgs)

        Dim k As String = sender.tag
        If Trim(k) <> "" Then

            Dim i As New Process()

            i.StartInfo.WorkingDirectory = pastaprojeto & "\ajuda"
            i.StartInfo.FileName = k
            i.Start()

        End If
    End Sub
    ''' <summary>
    ''' Re-reads the manual of the screen in vdep on each click and opens the link (third field)
    ''' matched by the label's text; nothing happens when the file, text or link is missing.
    ''' </summary>
    Sub mousec(ByVal sender As Object, ByVal e As EventArgs)
        If System.IO.File.Exists(pastaprojeto & "\ajuda\INI\" & vdep & "_manual.ini") Then
            Dim manual() As String = System.IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & vdep & "_manual.ini", System.Text.Encoding.UTF8)

            Dim txt As String = sender.text
            If Trim(txt) <> "" Then
                Dim v As String = acha_manualw(txt, manual)
                If Trim(v) <> "" Then
                    Dim i As New Process()

                    i.StartInfo.FileName = v
                    i.Start()

                End If
            End If
        End If
    End Sub

    Sub mouseh()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand

    End Sub

    Sub mousel()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Returns the second field of the first non-blank line whose first field matches txt, ignoring
    ''' case and surrounding spaces, or "" if none. A matched line without "|" throws, and "" is
    ''' returned.
    ''' </summary>
    Public Function acha_manual(ByVal txt As String, ByVal manual() As String)
        Try
            acha_manual = ""

            Dim i As Integer
            For i = 0 To manual.Length - 1
                If Trim(manual(i)) <> "" Then

                    Dim vm() As String = Split(manual(i), "|")
                    If Trim(LCase(vm(0))) = Trim(LCase(txt)) Then
                        Return vm(1)
                    End If
                End If
            Next
        Catch ex As Exception
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Returns the third field of the first line whose first field matches. The search stops at
    ''' that line even if it has no third field, so a later line with a link for the same text is
    ''' never used.
    ''' </summary>
    Public Function acha_manualw(ByVal txt As String, manual() As String)

        acha_manualw = ""
        Dim vm() As String
        Dim i As Integer
        For i = 0 To manual.Length - 1
            vm = Split(manual(i), "|")

            If Trim(LCase(vm(0))) = Trim(LCase(txt)) Then

                If UBound(vm) >= 2 Then

                    acha_manualw = vm(2)

                End If
                Exit For

            End If
        Next
    End Function

    ''' <summary>
    ''' Translates a form, menu or container into the current language, using
    ''' ajuda\INI\&lt;dep&gt;_&lt;lang&gt;_idioma.ini lines of the form "source|translation".
    ''' Nothing happens for pt-br. It sets vdep, gtela and gmanual so later lookups without a file
    ''' can find this screen. Texts are replaced first on x, then on its menu items down to two
    ''' levels, then on each child control, its items, grid headers and nested containers. Any
    ''' uncaught error ends the rest of the pass silently.
    ''' </summary>
    Sub idioma(ByVal x As Object, dep As String)
        Try

            Dim lingua As String = form1.idiomas
            If LCase(lingua) = "pt-br" Then Exit Sub
            'efetua a leitura do manual da tela dep
            If System.IO.File.Exists(pastaprojeto & "\ajuda\INI\" & dep & "_" & lingua & "_idioma.ini") Then
                vdep = dep
                gtela = vdep
                Dim x3 As Integer = 0
                'leitura do arquivo do manual para esta tela aberta
                Dim gm() As String = System.IO.File.ReadAllLines(pastaprojeto & _
                                                "\ajuda\INI\" & dep & _
                                                "_" & lingua & "_idioma.ini", _
                                                System.Text.Encoding.UTF8)
                gmanual = gm
                ' acha_idioma returns the text itself when no line matches, so untranslated
                ' captions are left as they were.
                x.text = acha_idioma(x.text, gm)
                Try
                    If TypeOf x Is ContextMenuStrip Then
                        Dim vn As String = ""
                        For j As Integer = 0 To x.items.count - 1
                            Dim c1 As Object = x.items(j)
                            vn = c1.text
                            If Trim(vn) <> "" Then

                                Dim vnt As String = acha_idioma(vn, gm)
                                If Trim(vnt) <> "" Then
                                    x.items(j).text = vnt
                                End If

                            End If
                            ' Context menu items of types without a DropDown throw here, and the
                            ' Try around all menu handling then skips the remaining menu items.
                            If x.items(j).dropdown.items.count > 0 Then
                                For y As Integer = 0 To x.items(j).dropdown.items.count - 1
                                    Dim c As Object = x.items(j).dropdown.items(y)
                                    vn = c.text
                                    If Trim(vn) <> "" Then

                                        Dim vnt1 As String = acha_idioma(vn, gm)
                                        If Trim(vnt1) <> "" Then
                                            c.text = vnt1
                                        End If

                                    End If

                                Next
                            End If
                        Next
                    End If
                    If TypeOf x Is ToolStrip Then
                        Dim vn As String = ""
                        For j As Integer = 0 To x.items.count - 1

                            Dim c1 As Object = x.items(j)
                            vn = c1.text
                            If Trim(vn) <> "" Then

                                ' The "&" mnemonic marker is removed before lookup, so "&Arquivo"
                                ' is looked up as "Arquivo" and the translation replaces it
                                ' without a mnemonic.
                                Dim vnt As String = acha_idioma(Replace(vn, "&", ""), gm)
                                If Trim(vnt) <> "" Then
                                    c1.text = vnt
                                End If
                                If x.items(j).dropdown.items.count > 0 Then
                                    For y As Integer = 0 To x.items(j).dropdown.items.count - 1

                                        Dim c As Object = x.items(j).dropdown.items(y)
                                        vn = c.text
                                        If Trim(vn) <> "" Then

                                            Dim vnt1 As String = acha_idioma(vn, gm)
                                            If Trim(vnt1) <> "" Then
                                                c.text = vnt1
                                            End If

                                        End If
                                    Next

                                End If
                            End If


                        Next

                    End If

                    If TypeOf x Is MenuStrip Then
                        Dim vn As String = ""
                        If x.items.count > 0 Then

                            For j As Integer = 0 To x.items.count - 1

                                Dim c1 As Object = x.items(j)
                                vn = c1.text
                                If Trim(vn) <> "" Then

                                    Dim vnt As String = acha_idioma(vn, gm)
                                    If Trim(vnt) <> "" Then
                                        c1.text = vnt
                                    End If

                                    If x.items(j).dropdown.items.count > 0 Then
                                        For y As Integer = 0 To x.items(j).dropdown.items.count - 1

                                            Dim c As Object = x.items(j).dropdown.items(y)
                                            vn = c.text
                                            If Trim(vn) <> "" Then

                                                Dim vnt1 As String = acha_idioma(vn, gm)
                                                If Trim(vnt1) <> "" Then
                                                    c.text = vnt1
                                                    ' Menu strip sub-items also get the translation as
                                                    ' their tooltip.
                                                    c.tooltip = vnt1
                                                End If

                                            End If
                                        Next

                                    End If
                                End If
                            Next
                        End If
                    End If
                Catch ex As Exception

                End Try

                For Each ob As Object In x.Controls
                    Dim v As String = ob.text
                    If Trim(v) <> "" Then
                        ob.text = acha_idioma(v, gm)
                    End If
                    Dim vm As String = ""
                    Try
                        If ob.items.Count > 0 Then

                            For i As Integer = 0 To ob.items.count - 1
                                Try
                                    v = ob.items(i).text
                                Catch ex As Exception
                                    v = ob.items(i).caption

                                End Try
                                ' Item texts are stripped of "&" before lookup, as for tool
                                ' strips.
                                v = Replace(v, "&", "")
                                If Trim(v) <> "" Then
                                    vm = acha_idioma(v, gm)

                                    If Trim(vm) <> "" Then

                                        Try
                                            ob.items(i).text = vm
                                        Catch ex As Exception
                                            ob.items(i).caption = vm
                                        End Try

                                    End If

                                End If
                                If TypeOf ob.items(i) Is ToolStripMenuItem Then
                                    Try
                                        For j As Integer = 0 To ob.items(i).dropdownitems.count - 1
                                            ' ToString on a ToolStripItem yields its Text, so this
                                            ' reads the second-level caption.
                                            v = Replace(ob.items(i).dropdownitems(j).ToString, "&", "")
                                            If Trim(v) <> "" Then
                                                Dim vm2 As String = acha_idioma(v, gm)
                                                If Trim(vm2) <> "" Then
                                                    ob.items(i).dropdownitems(j).text = vm2
                                                    ' Third-level items are only visited when their
                                                    ' second-level parent was itself translated.
                                                    For k As Integer = 0 To ob.items(i).dropdownitems(j).dropdownitems.count - 1
                                                        v = Replace(ob.items(i).dropdownitems(j).dropdownitems(k).text, "&", "")
                                                        If Trim(v) <> "" Then
                                                            Dim vm3 As String = acha_idioma(v, gm)
                                                            If Trim(vm3) <> "" Then
                                                                ob.items(i).dropdownitems(j).dropdownitems(k).text = vm3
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

                    If TypeOf (ob) Is DataGridView Then
                        Dim dg As DataGridView = CType(ob, DataGridView)
                        For lx As Integer = 0 To dg.columns.count - 1
                            ' No manual is passed here, so acha_idioma loads the file of each
                            ' screen listed in gtela to translate the column header.
                            dg.Columns(lx).headertext = acha_idioma(dg.Columns(lx).headertext)
                        Next
                    End If
                    If TypeOf (ob) Is ToolStripComboBox Or TypeOf (ob) Is MenuStrip _
           Or TypeOf (ob) Is StatusStrip Or TypeOf (ob) Is DevExpress.XtraNavBar.NavBarControl Or TypeOf (ob) Is DevExpress.XtraTab.XtraTabControl Or TypeOf (ob) Is DevExpress.Snap.SnapControl _
                  Or TypeOf (ob) Is MenuStrip Or TypeOf (ob) Is StatusStrip Or TypeOf (ob) Is DevExpress.XtraNavBar.NavBarControl Or TypeOf (ob) Is GroupBox _
            Or TypeOf (ob) Is TabControl Or TypeOf (ob) Is DevExpress.XtraTab.XtraTabControl _
           Or TypeOf (ob) Is DevExpress.XtraTab.XtraTabPage Or TypeOf (ob) Is Panel Or TypeOf (ob) Is SplitContainer Or TypeOf (ob) Is SplitterPanel Then

                        For Each obb As Object In ob.Controls
                            v = obb.text
                            If Trim(v) <> "" Then
                                Dim vm1 As String = acha_idioma(v, gm)
                                If Trim(vm1) <> "" Then
                                    obb.text = vm1
                                End If
                            End If

                            If TypeOf (obb) Is ToolStripComboBox Or TypeOf (obb) Is MenuStrip _
        Or TypeOf (obb) Is StatusStrip Or TypeOf (obb) Is DevExpress.XtraTab.XtraTabControl Or TypeOf (obb) Is DevExpress.Snap.SnapControl _
                Or TypeOf (obb) Is MenuStrip Or TypeOf (obb) Is StatusStrip Or TypeOf (obb) Is GroupBox _
          Or TypeOf (obb) Is TabControl Or TypeOf (obb) Is DevExpress.XtraTab.XtraTabControl _
         Or TypeOf (obb) Is DevExpress.XtraTab.XtraTabPage Or TypeOf (obb) Is Panel Or TypeOf (obb) Is SplitContainer Or TypeOf (obb) Is SplitterPanel Then
                                ' Recursing re-reads the same file and sets vdep and gtela to the
                                ' same screen again.
                                idioma(obb, dep)
                            End If
                            Try
                                If obb.items.Count > 0 Then
                                    For i As Integer = 0 To obb.items.count - 1
                                        Try
                                            v = obb.items(i).text
                                        Catch ex As Exception
                                            v = obb.items(i).caption

                                        End Try

                                        If Trim(v) <> "" Then
                                            Dim vm1 As String = acha_idioma(v, gm)
                                            If Trim(vm1) <> "" Then

                                                Try
                                                    obb.items(i).text = vm1
                                                Catch ex As Exception
                                                    obb.items(i).caption = vm1
                                                End Try

                                            End If
                                        End If
                                    Next
                                End If
                            Catch ex As Exception

                            End Try
                        Next
                    Else
                        If Trim(v) <> "" Then
                            Dim vm1 As String = acha_idioma(v, gm)
                            If Trim(vm1) <> "" Then
                                ob.text = vm1
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Looks up txt in "source|translation" lines. With n = 0 it returns the translation, or txt
    ''' when nothing matches. With n = 1 it returns the translation or "". With n = 2 it searches
    ''' the translation column and returns the source, translating back. When no manual is given, it
    ''' loads &lt;screen&gt;_&lt;lang&gt;_idioma.ini for each name in the comma list gtela, in
    ''' order, and the first match wins.
    ''' </summary>
    Public Function acha_idioma(ByVal txt As String, Optional ByVal manual() As String = Nothing, Optional n As Integer = 0) As String
        Try
            acha_idioma = ""
            Dim bb As Boolean = False
            Dim perfis() As String = Split(gtela, ",")
            Dim i, j As Integer
            For i = 0 To UBound(perfis)
                If manual Is Nothing Then
                    bb = True
                    Dim lingua As String = form1.idiomas
                    Dim s_path As String = perfis(i)
                    If System.IO.File.Exists(pastaprojeto _
                            & "\ajuda\INI\" & s_path & "_" & lingua & "_idioma.ini") Then

                        manual = System.IO.File.ReadAllLines(pastaprojeto _
                        & "\ajuda\INI\" & s_path & "_" & lingua & "_idioma.ini" _
                        , System.Text.Encoding.UTF8)


                    End If

                End If

                ' The fallback is reset on each screen pass, so an unmatched text still ends up as
                ' txt (n = 0) or "" (n = 1, 2) after the last screen.
                If n <> 1 Then
                    acha_idioma = txt
                Else
                    acha_idioma = ""
                End If

                If Not (manual Is Nothing) Then
                    Dim lingua1 As String = Trim(INIRead(sPath, projeto, "culture", form1.ipadrao))
                    For j = 0 To manual.Length - 1
                        If Trim(manual(j)) <> "" Then
                            Dim vm() As String = Split(manual(j), "|")

                            ' In reverse mode (n = 2) a line needs a second field to be compared;
                            ' in the other modes a line without one can match but leaves the
                            ' fallback in place.
                            If (Trim(LCase(vm(0))) = Trim(LCase(txt)) And n <> 2) _
                            OrElse (n = 2 AndAlso UBound(vm) >= 1 AndAlso Trim(LCase(vm(1))) = Trim(LCase(txt))) Then

                                If UBound(vm) >= 1 And n <> 2 Then
                                    acha_idioma = vm(1)
                                End If
                                If UBound(vm) >= 1 And n = 2 Then
                                    acha_idioma = vm(0)
                                End If


                                Exit Function

                            End If
                        End If

                    Next
                End If

                ' A manual loaded here is cleared again so the next screen in gtela loads its own
                ' file; a manual passed in by the caller is kept for every pass.
                If bb = True Then
                    manual = Nothing

                End If
            Next
        Catch ex As Exception
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Returns the whole matching "source|..." line rather than one field, or "" when there is no
    ''' match or no manual.
    ''' </summary>
    Public Function acha_idioma1(ByVal txt As String, manual() As String)

        Try
            acha_idioma1 = ""



            Dim vm() As String
            Dim i As Integer
            If Not (manual Is Nothing) Then
                For i = 0 To manual.Length - 1
                    If Trim(manual(i)) <> "" Then
                        vm = Split(manual(i), "|")

                        If Trim(LCase(vm(0))) = Trim(LCase(txt)) Then

                            Return manual(i)

                        End If
                    End If
                Next
            End If
        Catch
            Exit Function
        End Try
    End Function


    ''' <summary>
    ''' Normalises number text to a single decimal separator, judged by the last "," or "." found
    ''' from the right. If it is ",", dots are removed and, outside pt-br, the comma becomes a dot:
    ''' "1.234,56" gives "1234.56", or "1234,56" in pt-br. If it is ".", commas are removed:
    ''' "1,234.56" gives "1234.56". Null or DBNull becomes "0".
    ''' </summary>
    Public Function pegaval(ByVal vl As Object)
        If IsDBNull(vl) Or vl Is Nothing Then
            vl = "0"
        End If


        For i As Integer = Len(Trim(vl)) To 1 Step -1
            If Mid(vl, i, 1) = "," Or Mid(vl, i, 1) = "." Then
                Dim vx As String = Mid(vl, i, 1)
                If vx = "," Then
                    If Trim(LCase(Trim(INIRead(sPath, projeto, "culture", form1.ipadrao)))) <> "pt-br" Then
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

    ''' <summary>
    ''' Returns the folder name of the current tab. It defaults to the selected index plus one
    ''' (index 0 gives "Tabpage1"). When tabp's caption is stored in vnometab, that slot number is
    ''' used instead. acha_tabn's "-1" keeps the default, and a missing tabp throws into the empty
    ''' Catch.
    ''' </summary>
    Public Function CurrentTabFolder() As String
        'rotina que acha o tabpage selecionado e retorna qual e a pasta 
        'do respectivo tabpage escolhido
        CurrentTabFolder = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim vn As Integer = Trim(acha_tabn(tabp.Text))
            If vn > 0 Then
                CurrentTabFolder = "Tabpage" & Trim(vn)
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Maps toolbar and menu indexes 0 to 62 to image names; any other index returns Nothing.
    ''' </summary>
    Public Function fquemm(i As Integer) As String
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
    ''' Captions for indexes 43 to 61, matching the image names fquemm returns at the same indexes;
    ''' other indexes return Nothing.
    ''' </summary>
    Public Function fque(i As Integer)
        Select Case i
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
    ''' Encrypts with AES in CBC mode. The key is the SHA-256 hash of the ASCII key (32 bytes, so
    ''' AES-256), and a fresh IV is made per call. The result is Base64(IV) followed by
    ''' Base64(ciphertext). The 16-byte IV always encodes to 24 characters ending in "==", which is
    ''' what AESD splits on. Non-ASCII characters in key or text are turned into "?" by the ASCII
    ''' encoding. On failure the exception message is returned.
    ''' </summary>
    Public Function AESE(ByVal plaintext As String, ByVal key As String) As String
        Dim rijn As New RijndaelManaged()
        Dim cipherstring As String
        Dim sha As New SHA256Cng()
        Dim ciphertext As String = ""


        Try
            rijn.GenerateIV()

            rijn.Key = sha.ComputeHash(ASCIIEncoding.ASCII.GetBytes(key))
            rijn.Mode = CipherMode.CBC
            Dim sencryptor As ICryptoTransform = rijn.CreateEncryptor()
            Dim ssourcebytes As Byte() = ASCIIEncoding.ASCII.GetBytes(plaintext)
            ciphertext = Convert.ToBase64String(sencryptor.TransformFinalBlock(ssourcebytes, 0, ssourcebytes.Length))

            Return Convert.ToBase64String(rijn.IV) + Convert.ToBase64String(sencryptor.TransformFinalBlock(ssourcebytes, 0, ssourcebytes.Length))

        Catch ex As Exception
            cipherstring = ex.Message
            Return cipherstring
        End Try
    End Function

    ''' <summary>
    ''' Reverses AESE. The first "==" ends the IV. The ciphertext's own Base64 ends in "==" when its
    ''' byte length leaves remainder 1 after division by 3, giving three parts. For example, 5
    ''' plaintext bytes pad to 16 cipher bytes, which encode with "==", so obj(1) gets "==" back. A
    ''' 32-byte ciphertext ends in "=", giving two parts. Any failure returns "".
    ''' </summary>
    Public Function AESD(ByVal ciphertext As String, ByVal key As String) As String
        Dim rijn As New RijndaelManaged()
        Dim decyptstring As String, obj As Object, plaintext, iv As String
        Dim sha As New SHA256Cng()

        Dim decryptor As ICryptoTransform
        Dim sourcebytes As Byte()
        plaintext = ""
        iv = ""
        Try
            obj = ciphertext.Split(New String() {"=="}, StringSplitOptions.None)
            iv = obj(0) & "=="

            If obj.Length <> 3 Then
                ciphertext = obj(1)
            Else
                ciphertext = obj(1) & "=="
            End If

            rijn.Key = sha.ComputeHash(ASCIIEncoding.ASCII.GetBytes(key))
            rijn.IV = Convert.FromBase64String(iv)
            rijn.Mode = CipherMode.CBC
            decryptor = rijn.CreateDecryptor()
            sourcebytes = Convert.FromBase64String(ciphertext)

            plaintext = ASCIIEncoding.ASCII.GetString(decryptor.TransformFinalBlock(sourcebytes, 0, sourcebytes.Length))

            decyptstring = plaintext

            Return decyptstring
        Catch ex As Exception
            decyptstring = ""
            Return decyptstring
        End Try
    End Function

    'Rotina que grava a auditoria de ações de um usuário em um banco de dados
    'Tabela: TAUDITORIA, tendo como campos: Data, Projeto, Objeto, Login, Ação
    Public Sub grava_auditoria(projeto As String, objeto As String, login As String, acao As String)
        Dim pastaprojeto As String = Application.StartupPath
        Dim spathg As String = pastaprojeto & "\Configs\config_geral.ini"

        If Trim(INIRead(spathg, "geral", "ativar_auditoria")) = "True" Then
            'Verifica a existência do banco de Auditoria, e se o encontra usará
            'o comando Insert INTO para gravar dados no banco
            If Not System.IO.File.Exists(pastaprojeto & "\auditoria.db") Then
                If System.IO.File.Exists(pastaprojeto & "\auditoria_novo.db") Then
                    System.IO.File.Move(pastaprojeto & "\auditoria_novo.db", pastaprojeto & "\auditoria.db")
                End If
            End If

            If System.IO.File.Exists(pastaprojeto & "\auditoria.db") Then
                'Abre a conexão com o banco SQLITE
                Dim sql As String = "Insert into tauditoria values ('" _
                    & Now() & "','" _
                    & Replace(projeto, "'", "''") & "','" _
                    & Replace(objeto, "'", "''") & "','" _
                    & Replace(login, "'", "''") & "','" _
                    & Replace(acao, "'", "''") & "')"
                ' The connection string already names its provider, so oconexao does not append
                ' another provider hint.
                Dim connectionString As String = "Provider=SQLite; Data Source = " & pastaprojeto & "\auditoria.db;Version=3;"
                Dim conx As Object = oconexao(connectionString, IIf(Trim(connectionString) <> "", "x", ""), "sqlite")

                Dim scmdauditoria As Object = ocommand(sql, conx, IIf(Trim(connectionString) <> "", "x", ""), "", "sqlite")
                scmdauditoria.CommandTimeout = 99999999
                conx.Open()
                ' The connection is closed in Finally so a failed insert does not leave the
                ' database file open.
                Try
                    scmdauditoria.ExecuteNonQuery()
                Finally
                    conx.Close()
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs ExecuteReader on a command and returns the reader typed for the provider. The provider
    ''' comes from tipo2, or else from acha_conexao with the command's connection string as the
    ''' fallback section name. It then goes through tipo_nome (which may take it from the command
    ''' line) and acha_tipoc. Each case only differs in the reader type the result is held in, and
    ''' unmatched keys use the ODBC reader.
    ''' </summary>
    Public Function odatareader(commandx As Object, Optional tipo2 As String = "")
        Dim projeto1 As String = projeto
        Dim constr As String

        If Trim(INIRead(spathg, "geral", "conexgeral")) = "True" Then

            projeto1 = "geral"
        End If
        constr = commandx.connection.ConnectionString
        Dim tipo As String = ""
        If Trim(tipo2) <> "" Then
            tipo = tipo2

        Else

            tipo = acha_conexao(constr)
        End If

        tipo = tipo_nome(tipo)
        tipo = acha_tipoc(tipo)
        constr = form1.conexao_nome(constr)

        ' Each query run logs the connection name and provider key before executing.
        grava_log("conex rodar_query2: ", constr, tipo)


        Select Case LCase(tipo)
            Case "oledb"
                'Prepara e executa os dados em modo DATAREADER.

                Dim dr As System.Data.OleDb.OleDbDataReader = commandx.executereader

                odatareader = dr
            Case "mysqlclient", "sqlite", "oracleclient"
                Dim dr As Devart.Data.Universal.UniDataReader = commandx.executereader

                odatareader = dr

            Case "postgreclient"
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
    ''' Creates a command on conn, opens conn and returns an open reader. The caller must close both
    ''' the reader and conn, as valida does. A failure in Open propagates to the caller. A failure
    ''' while reading is logged, closes conn, shows a message only when mostra is True, and returns
    ''' Nothing.
    ''' </summary>
    Public Function ExecutaSQLDataReader(ByVal sql As String, constring As String, tipo2 As String, ByVal mostra As Boolean, conn As Object, Optional vlogin As String = "")
        Dim sqlOP As Object

        sqlOP = ocommand(sql, conn, , , tipo2)

        ' CommandTimeout is in seconds, so this value effectively removes the query time limit.
        sqlOP.CommandTimeout = 99999999

        conn.Open()

        Try

            Dim dr As Object = odatareader(sqlOP, tipo2)

            'retorna o valor de DataReader DR
            ExecutaSQLDataReader = dr
        Catch Exc As Exception

            grava_log("erro sqldatareader= ", sql, Exc.ToString)
            conn.Close()
            If mostra = True Then

                MessageBox.Show(acha_idioma("Erro ao rodar query: ") & Exc.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End Try


    End Function
    ''' <summary>
    ''' Appends a line to log\log_&lt;projeto&gt;.txt. Logging stays off unless "desativar_log" is
    ''' set to something other than "True", since a missing key reads as "True". When the file was
    ''' last written before today, or limpa is "limpa", the file is recreated, giving one log per
    ''' day. x1 and x2 are joined with no space between them.
    ''' </summary>
    Public Sub grava_log(name As String, x1 As String, Optional x2 As String = "", Optional limpa As String = "")
        If Trim(INIRead(spathg, "geral", "desativar_log", "True")) = "True" Then Exit Sub

        'cria caminho de pastas e subpastas 
        If System.IO.Directory.Exists(pastaprojeto & "\log") = False Then
            System.IO.Directory.CreateDirectory(pastaprojeto & "\log")
        End If

        If System.IO.File.Exists(pastaprojeto & "\log\log_" & projeto & ".txt") Then
            Dim fileDate As String = System.IO.File.GetLastWriteTime(pastaprojeto & "\log\log_" & projeto & ".txt")
            If IsDate(fileDate) Then
                If CDate(fileDate) < Now.Date Then
                    limpa = "limpa"

                End If
            End If

        End If
        If limpa = "limpa" Then
            Dim newFile As System.IO.TextWriter = _
            System.IO.TextWriter.Synchronized(System.IO.File.CreateText(pastaprojeto & "\log\" & _
            "log_" & projeto & ".txt"))
            newFile.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            newFile.Close()

        Else
            Dim fileExists As System.IO.TextWriter = _
        System.IO.TextWriter.Synchronized(System.IO.File.AppendText(pastaprojeto & "\log\" & _
        "log_" & projeto & ".txt"))
            fileExists.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            fileExists.Close()

        End If
    End Sub
    ''' <summary>
    ''' Writes to log\loginicial_&lt;projeto&gt;.txt. With "limpa", both that file and the main
    ''' project log are recreated with the same first line; otherwise only the initial log is
    ''' appended to.
    ''' </summary>
    Public Sub grava_log_inicial(name As String, x1 As String, x2 As String, Optional limpa As String = "")
        If Trim(INIRead(spathg, "geral", "desativar_log", "True")) = "True" Then Exit Sub

        'cria caminho de pastas e subpastas 
        If System.IO.Directory.Exists(pastaprojeto & "\log") = False Then
            System.IO.Directory.CreateDirectory(pastaprojeto & "\log")
        End If

        If limpa = "limpa" Then
            Dim newFile As System.IO.TextWriter = _
            System.IO.TextWriter.Synchronized(System.IO.File.CreateText(pastaprojeto & "\log\" & _
            "loginicial_" & projeto & ".txt"))
            newFile.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            newFile.Close()
            newFile = _
                   System.IO.TextWriter.Synchronized(System.IO.File.CreateText(pastaprojeto & "\log\" & _
                   "log_" & projeto & ".txt"))
            newFile.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            newFile.Close()


        Else

            Dim fileExists As System.IO.TextWriter = _
        System.IO.TextWriter.Synchronized(System.IO.File.AppendText(pastaprojeto & "\log\" & _
        "loginicial_" & projeto & ".txt"))
            fileExists.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            fileExists.Close()

        End If
    End Sub
    ''' <summary>
    ''' Writes log\log_serial_&lt;projeto&gt;.txt whatever "desativar_log" says. Appended lines have
    ''' no timestamp and separate name, x1 and x2 with spaces, while a "limpa" line is timestamped.
    ''' </summary>
    Public Sub grava_logs(name As String, x1 As String, x2 As String, Optional limpa As String = "")
        If System.IO.Directory.Exists(pastaprojeto & "\log") = False Then
            System.IO.Directory.CreateDirectory(pastaprojeto & "\log")
        End If
        If limpa = "limpa" Then
            Dim fs As New IO.StreamWriter(pastaprojeto & "\log\" & "log_serial_" & projeto & ".txt", False)

            fs.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            fs.Close()

        Else
            Dim fss As New IO.StreamWriter(pastaprojeto & "\log\" & "log_serial_" & projeto & ".txt", True)
            fss.WriteLine(name & " " & x1 & " " & x2)
            fss.Close()

        End If
    End Sub

    ''' <summary>
    ''' Builds the connection string. It starts from the project's "stringODBC", and the general one
    ''' replaces it when "conexgeral" is "True" and it is non-empty. A "_conexao.ini" value replaces
    ''' it when dconexao is set. "propath" is replaced before "path", so the "path" inside "propath"
    ''' is not substituted twice. "#pass1#" is filled from the command line.
    ''' </summary>
    Public Function xstring(Optional promodulo1 As String = "") As String
        Dim ods As String = INIRead(sPath, projeto, "stringODBC", "", True)

        If Trim(INIRead(sPath, projeto, "sempregravar", "False")) = "True" Then
            INIWrite(sPath, projeto, "stringODBC", ods, True)
        End If
        If Trim(INIRead(spathg, "geral", "conexgeral")) = "True" Then

            'ativar esta linha para recuperar conexao de arquivo de geral
            Dim so As String = Trim(INIRead(spathg, "geral", "stringODBC"))
            If Trim(so) <> "" Then
                ods = so
            End If
        End If
        If dconexao Then
            Dim spth As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
            ods = INIRead(spth, projeto, "StringODBC", ods)

        End If
        ' For a query, the table text between the first "from" and "where" (or "group") is
        ' extracted. For "select a from vendas where x=1", "from" is at 10 and "where" at 22, so
        ' Mid(…, 14, 8) trimmed gives "vendas".
        If InStr(LCase(promodulo1), "select") > 0 Then
            Dim pr As String = promodulo1
            Dim x As Integer = InStr(LCase(promodulo1), "from")
            Dim x1 As Integer = InStr(LCase(promodulo1), "where")
            If x1 = 0 Then
                x1 = InStr(LCase(promodulo1), "group")
            End If
            If x1 = 0 Then
                x1 = Len(pr)
            End If
            promodulo1 = Trim(Mid(promodulo1, x + 4, x1 - x - 4))

        End If


        ods = Replace(ods, "propath", propath)

        ods = Replace(ods, "path", pparceiro(pastaprojeto, promodulo1))

        If InStr(LCase(ods), "#pass1#") > 0 Then
            Dim v As Object = Split(commandline, "/")
            ods = ods.Replace("#pass1#", acha_pass(v))
        End If
        Return ods
    End Function
    ''' <summary>
    ''' Returns the folder unchanged; promodulo1 does not affect the result.
    ''' </summary>
    Public Function pparceiro(ByVal pat As String, Optional promodulo1 As String = "") As String
        Return pat
    End Function
    ''' <summary>
    ''' Returns the text after the 6-character prefix of the first "/"-separated command-line part
    ''' containing "pass1" (case-insensitive); "pass1=abc" yields "abc", and "" if none.
    ''' </summary>
    Public Function acha_pass(x As String()) As String
        Dim i As Integer
        acha_pass = ""
        i = 0
        Do While i <= UBound(x)
            If InStr(LCase(x(i)), "pass1") > 0 Then
                acha_pass = Mid(x(i), 7)
                Exit Do
            End If
            i = i + 1
        Loop
    End Function
    ''' <summary>
    ''' Returns the last tab whose trimmed caption equals nome exactly (case-sensitive), or Nothing;
    ''' acha_tabi below returns the first index matched without regard to case, or -1.
    ''' </summary>
    Public Function acha_tab(nome As String) As DevExpress.XtraTab.XtraTabPage
        acha_tab = Nothing
        Dim i As Integer

        For i = 0 To form1.TabControl1.TabPages.Count - 1

            If Trim(form1.TabControl1.TabPages(i).Text) = Trim(nome) Then

                acha_tab = form1.TabControl1.TabPages(i)

            End If

        Next
    End Function
    Public Function acha_tabi(nome As String) As Integer
        acha_tabi = -1
        Dim i As Integer

        For i = 0 To form1.TabControl1.TabPages.Count - 1

            If Trim(LCase(form1.TabControl1.TabPages(i).Text)) = Trim(LCase(nome)) Then

                Return i

            End If

        Next
    End Function
    ''' <summary>
    ''' Returns the vnometab slot (1 to 100) holding nome as text, skipping blank slots, or "-1"
    ''' when not found; callers convert it to a number.
    ''' </summary>
    Public Function acha_tabn(nome As String) As String
        acha_tabn = -1
        Dim x As String
        Dim i As Integer
        For i = 1 To 100

            x = vnometab(i)


            If Trim(nome) = Trim(x) And Trim(x) <> "" Then

                Return Trim(i)

            End If
        Next
    End Function

    ''' <summary>
    ''' Path of the project's "configp_" INI file; pconfig below gives the "config_" one, which
    ''' acha_id reads for the tab count.
    ''' </summary>
    Public Function pconfigp() As String
        pconfigp = pastaprojeto & "\Configs\configp_" & projeto & ".ini"
    End Function
    Public Function pconfig() As String
        pconfig = pastaprojeto & "\Configs\config_" & projeto & ".ini"
    End Function
    ''' <summary>
    ''' Returns the layout.ini path of the tab being edited. When dll_tab is set, that tab's file is
    ''' returned and vpath and vvpath are left untouched. Otherwise the path is recomputed on every
    ''' call from the selected tab, or from tabp's vnometab slot. The tab folder is then stored in
    ''' vvpath and the file path in vpath.
    ''' </summary>
    Public Function vpathf(Optional n As Integer = 0) As String
        Dim i As Integer
        If Trim(dll_tab) <> "" Then
            Return pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(dll_tab) & "\layout.ini"
        End If
        If Trim(vpath) = "" Or n = 1 Or 1 = 1 Then
            vpathf = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)


            Try
                i = Trim(acha_tabn(tabp.Text))
                If i > 0 Then

                    vpathf = "Tabpage" & Trim(i)

                End If
            Catch
            End Try


            vvpath = pastaprojeto & "\" & pasta & "\ini\" & vpathf
            vpathf = pastaprojeto & "\" & pasta & "\ini\" & vpathf & "\layout.ini"
            vpath = vpathf
        Else
            vpathf = vpath
        End If
    End Function

    ''' <summary>
    ''' Wraps a command in a data adapter of the provider chosen by tipo2 or, if empty, by
    ''' acha_conexao. Calling acha_tipoc twice changes nothing because already normalised keys pass
    ''' through unchanged. On error, a message is shown unless ToolStripTextBox1 holds a number
    ''' outside "desenv" mode, and Nothing is returned.
    ''' </summary>
    Public Function odataadapter(commandx As Object, Optional ByVal tipo As String = "", Optional ByVal conx As String = "", Optional ByVal tipo2 As String = "")
        Try
            Dim projeto1 As String = projeto
            Dim cstring As String = ""
            Dim tipo1 As String = ""

            If Trim(INIRead(spathg, "geral", "conexgeral")) = "True" Then

                projeto1 = "geral"
            End If
            If commandx.connection Is Nothing = False Then
                cstring = commandx.connection.ConnectionString
            End If
            If Trim(tipo2) <> "" Then
                tipo1 = acha_tipoc(tipo2)

            Else

                tipo1 = acha_conexao()
            End If
            tipo1 = acha_tipoc(tipo1)
            Select Case LCase(tipo1)
                Case "oledb"

                    Dim da As New System.Data.OleDb.OleDbDataAdapter(commandx)
                    odataadapter = da

                Case "mysqlclient", "sqlite"

                    Dim da As New Devart.Data.Universal.UniDataAdapter(commandx)
                    odataadapter = da
                Case "oracleclient"

                    Dim da As New Devart.Data.Universal.UniDataAdapter(commandx)
                    odataadapter = da
                Case "postgreclient"

                    Dim da As New Devart.Data.Universal.UniDataAdapter(commandx)
                    odataadapter = da
                Case "firebirdclient"

                    Dim da As New FirebirdSql.Data.FirebirdClient.FbDataAdapter(commandx)
                    odataadapter = da
                Case "sqlclient"
                    Dim da As New System.Data.SqlClient.SqlDataAdapter(commandx)
                    odataadapter = da
                Case Else

                    Dim da As New System.Data.Odbc.OdbcDataAdapter(commandx)
                    odataadapter = da


            End Select
        Catch ex As Exception
            If IsNumeric(form1.ToolStripTextBox1.Text) And modo <> "desenv" Then
            Else
                MessageBox.Show(Form.ActiveForm, "erro(Odtadapter)= " & ex.Message)
            End If

        End Try
    End Function
    ''' <summary>
    ''' Creates a command of the provider's type, bound to connx with query1, or an empty unbound
    ''' command when connx is Nothing. The provider comes from tipo2, else from acha_conexao, then
    ''' goes through tipo_nome and acha_tipoc. "sybase" is reachable only through tipo2. hive and
    ''' advantageclient return Nothing. In ETL mode an error is logged and emailed, and End stops
    ''' the whole process.
    ''' </summary>
    Function ocommand(Optional ByVal query1 As String = "", Optional ByVal connx As Object = Nothing, _
                           Optional ByVal tipo As String = "", Optional ByVal strin As String = "", _
                           Optional ByVal tipo2 As String = "", Optional ByVal etl As String = "") As Object
        Try
            Dim constring As String = constring
            Dim projeto1 As String = projeto
            Dim connstr As String = connstring()
            If Trim(INIRead(spathg, "geral", "conexgeral")) = "True" Then

                projeto1 = "geral"
            End If
            'conn antiga como projeto 1
            If connx Is Nothing = False And tipo2 = "" Then

                connstr = connx.ConnectionString
            End If
            Dim tipo1 As String = ""
            If Trim(tipo2) <> "" Then
                tipo1 = tipo2
            Else
                tipo1 = acha_conexao()
            End If

            tipo1 = tipo_nome(tipo1)
            tipo1 = acha_tipoc(tipo1)
            Select Case LCase(tipo1)
                Case "oledb"
                    If Not (connx Is Nothing) Then
                        Dim drc As New System.Data.OleDb.OleDbCommand(query1, connx)
                        ocommand = drc

                    Else

                        Dim drc As New System.Data.OleDb.OleDbCommand
                        ocommand = drc

                    End If
                Case "mysqlclient", "sqlite"


                    ' SQLite and MySQL share the Devart universal command; the provider is picked
                    ' by the "provider=" part that oconexao adds to the connection string.
                    If Not (connx Is Nothing) Then
                        Dim connectionx As Devart.Data.Universal.UniConnection = CType(connx, Devart.Data.Universal.UniConnection)
                        Dim drc As New Devart.Data.Universal.UniCommand(query1, connectionx)
                        ocommand = drc

                    Else
                        Dim drc As New Devart.Data.Universal.UniCommand
                        ocommand = drc

                    End If

                Case "sybase"


                    If Not (connx Is Nothing) Then
                        Dim connectionx As Sap.Data.SQLAnywhere.SAConnection = CType(connx, Sap.Data.SQLAnywhere.SAConnection)
                        Dim drc As New Sap.Data.SQLAnywhere.SACommand(query1, connectionx)
                        ocommand = drc

                    Else
                        Dim drc As New Sap.Data.SQLAnywhere.SACommand
                        ocommand = drc

                    End If
                Case "oracleclient"


                    If Not (connx Is Nothing) Then
                        Dim connectionx As Devart.Data.Universal.UniConnection = CType(connx, Devart.Data.Universal.UniConnection)
                        Dim drc As New Devart.Data.Universal.UniCommand(query1, connectionx)
                        ocommand = drc

                    Else
                        Dim drc As New Devart.Data.Universal.UniCommand
                        ocommand = drc

                    End If
                Case "postgreclient"


                    If Not (connx Is Nothing) Then
                        Dim connectionx As New Devart.Data.Universal.UniCommand(query1, connx)

                        ocommand = connectionx
                    Else
                        Dim connectionx As New Devart.Data.Universal.UniCommand()
                        ocommand = connectionx

                    End If
                Case "firebirdclient"

                    If Not (connx Is Nothing) Then
                        Dim connectionx As New FirebirdSql.Data.FirebirdClient.FbCommand(query1, connx)

                        ocommand = connectionx
                    Else
                        Dim connectionx As New Devart.Data.Universal.UniCommand()
                        ocommand = connectionx

                    End If
                Case "hive"
                    If Not (connx Is Nothing) Then
                    Else
                    End If
                Case "advantageclient"


                    If Not (connx Is Nothing) Then
                    Else
                    End If
                Case "sqlclient"

                    If Not (connx Is Nothing) Then
                        Dim drc As New System.Data.SqlClient.SqlCommand(query1, connx)
                        ocommand = drc

                    Else
                        Dim drc As New System.Data.SqlClient.SqlCommand
                        ocommand = drc
                    End If

                Case Else
                    If Not (connx Is Nothing) Then
                        Dim drc As New System.Data.Odbc.OdbcCommand(query1, connx)


                        ocommand = drc
                    Else
                        Dim drc As New System.Data.Odbc.OdbcCommand

                        ocommand = drc

                    End If
            End Select
        Catch ex As Exception
            If isetl = True Then
                grava_log_etl("erro ao executar comando ETL: " & query1, "", ex.Message, etl)
                form1.email(7, "Ocorreu erro ao executar comando ETL! " & query1 & " " & ex.Message, etl)
                End
            Else
                If IsNumeric(form1.ToolStripTextBox1.Text) And modo <> "desenv" Then
                Else
                    MessageBox.Show(Form.ActiveForm, "Erro ocommand: " & ex.Message)
                End If
            End If
        End Try

    End Function
    ''' <summary>
    ''' Appends to log\log_&lt;nome&gt;.txt for an ETL job, whatever the general log setting says.
    ''' </summary>
    Public Sub grava_log_etl(name As String, x1 As String, x2 As String, nome As String)
        'cria caminho de pastas e subpastas 
        If System.IO.Directory.Exists(pastaprojeto & "\log") = False Then
            System.IO.Directory.CreateDirectory(pastaprojeto & "\log")
        End If


        Dim fileExists As System.IO.TextWriter = _
        System.IO.TextWriter.Synchronized(System.IO.File.AppendText(pastaprojeto & "\log\" & _
        "log_" & nome & ".txt"))
        fileExists.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
        fileExists.Close()


    End Sub
    ''' <summary>
    ''' Turns acha_conexao's short labels into the lowercase provider keys the Select Case blocks
    ''' use; anything else is returned unchanged. "Postgre" becomes "postgreclient", while "SQLite"
    ''' stays "SQLite" and matches "sqlite" once callers apply LCase.
    ''' </summary>
    Public Function acha_tipoc(txt As String) As String
        Select Case txt
            Case "ODBC"
                acha_tipoc = "odbc"
            Case "OLEDB"
                acha_tipoc = "oledb"
            Case "OLEDB"
                acha_tipoc = "oledb"
            Case "SQL"
                acha_tipoc = "sqlclient"
            Case "MySQL"
                acha_tipoc = "mysqlclient"
            Case "Postgre"
                acha_tipoc = "postgreclient"
            Case "Firebird"
                acha_tipoc = "firebirdclient"
            Case "Hive"
                acha_tipoc = "hive"
            Case "Advantage"
                acha_tipoc = "advantageclient"
            Case "Oracle"
                acha_tipoc = "oracleclient"
            Case Else
                acha_tipoc = txt
        End Select

    End Function
    ''' <summary>
    ''' Lets the command line override the provider whatever tipo1 is. With at least three
    ''' "/"-separated parts, the first part containing "nomeconexao" gives a connection name from
    ''' its 13th character on. For "/x/nomeconexao=vendas" that name is "vendas". If that name's
    ''' decrypted "&lt;name&gt;_nomeconexao" entry equals "Conexão do Projeto", the type comes from
    ''' acha_conexao(name); otherwise it is the decrypted "tipo_stringODBC" of section name. Without
    ''' such a part, tipo1 is returned unchanged.
    ''' </summary>
    Public Function tipo_nome(ByVal tipo1 As String) As String
        Select Case tipo1
            Case Else
                Dim constring As String = tipo1
                Dim spv As Object = Split(commandline, "/")
                Dim sp As Object = Split(commandline, "/")
                tipo_nome = ""
                If UBound(sp) >= 2 Then


                    For i = 0 To UBound(sp)
                        If InStr(LCase(sp(i)), "nomeconexao") > 0 Then
                            Dim v As String = Mid(sp(i), 13)
                            Dim nm As String = decifrar(INIRead(sPath, projeto, v & "_nomeconexao", , False))
                            If nm = "Conexão do Projeto" Then
                                Return acha_conexao(v)
                            Else
                                Return decifrar(INIRead(sPath, v, "tipo_stringODBC"))
                            End If
                        End If
                    Next
                End If
                Return constring
        End Select
    End Function
    ''' <summary>
    ''' Uses the same command-line rule as tipo_nome to choose the connection string. The project
    ''' connection gives the decrypted project "stringODBC" with "path" replaced by the application
    ''' folder. Another named connection gives its decrypted "nome_stringODBC". Otherwise the result
    ''' of xstring is used.
    ''' </summary>
    Public Function connstring() As String
        Dim constring As String = xstring()
        Dim spv As Object = Split(commandline, "/")
        Dim sp As Object = Split(commandline, "/")
        connstring = ""
        If UBound(sp) >= 2 Then

            For i = 0 To UBound(sp)
                If InStr(LCase(sp(i)), "nomeconexao") > 0 Then
                    Dim v As String = Mid(sp(i), 13)
                    Dim nm As String = decifrar(INIRead(sPath, projeto, v & "_nomeconexao", , False))
                    If nm = "Conexão do Projeto" Then
                        Return Trim(Replace(decifrar(INIRead(sPath, projeto, "stringODBC")), "path", pastaprojeto))
                    Else
                        Return decifrar(INIRead(sPath, v, "nome_stringODBC"))
                    End If
                End If
            Next
        End If

        Return constring

    End Function
    ''' <summary>
    ''' Creates an unopened connection of the chosen provider. When the string lacks one, a provider
    ''' hint is appended first. For example "mysqlclient" turns "Server=x" into
    ''' "Server=x;Direct=True;provider=mysql", and PostgreSQL and SQLite get ";provider=postgreSQL"
    ''' or ";provider=sqlite". An empty conexao falls back to connstring. hive and advantageclient
    ''' return Nothing. Errors follow the same ETL and message rules as ocommand.
    ''' </summary>
    Function oconexao(Optional conexao As String = "", Optional tipo As String = "", Optional tipo1 As String = "", Optional etl As String = "", Optional vlogin As String = "") As Object
        Dim tipo_nome1 As String = tipo_nome(tipo1)
        If InStr(LCase(tipo_nome1), "postgre") > 0 And InStr(LCase(conexao), "provider=") = 0 Then
            conexao = conexao & ";provider=postgreSQL"
        ElseIf InStr(LCase(tipo_nome1), "sqlite") > 0 And InStr(LCase(conexao), "provider=") = 0 Then
            conexao = conexao & ";provider=sqlite"
        ElseIf (InStr(LCase(tipo_nome1), "oracle") > 0 Or InStr(LCase(tipo_nome1), "mysql") > 0) And InStr(LCase(conexao), "direct") = 0 Then
            conexao = conexao & ";Direct" & "=True;provider=" & Replace(tipo_nome1, "client", "")
        End If
        ' The provider key comes from tipo1 when given; otherwise it comes from acha_conexao, then
        ' tipo_nome, then acha_tipoc, as ocommand does.
        Dim constring As String = IIf(Trim(conexao) = "", connstring(), conexao)

        Try

            Dim nconexao As String = ""
            If Trim(tipo1) <> "" Then
                nconexao = tipo1

                nconexao = acha_tipoc(nconexao)

            Else
                nconexao = acha_conexao()
                nconexao = tipo_nome(nconexao)
                nconexao = acha_tipoc(nconexao)

            End If
            Select Case LCase(nconexao)
                Case "oledb"
                    Dim cnx As New System.Data.OleDb.OleDbConnection(constring)
                    oconexao = cnx
                Case "mysqlclient", "sqlite"


                    Dim cnx As New Devart.Data.Universal.UniConnection(constring)
                    oconexao = cnx

                Case "sybase"

                    Dim cnx As New Sap.Data.SQLAnywhere.SAConnection(constring)
                    oconexao = cnx

                Case "oracleclient"
                    Dim cnx As New Devart.Data.Universal.UniConnection(constring)
                    oconexao = cnx
                Case "postgreclient"

                    Dim cnx As New Devart.Data.Universal.UniConnection(constring)
                    oconexao = cnx
                Case "firebirdclient"
                    Dim cnx As New FirebirdSql.Data.FirebirdClient.FbConnection(constring)
                    oconexao = cnx

                Case "hive"
                Case "advantageclient"


                Case "sqlclient"
                    Dim cnx As New System.Data.SqlClient.SqlConnection(constring)
                    oconexao = cnx

                Case Else

                    Dim cnx As New System.Data.Odbc.OdbcConnection(constring)
                    oconexao = cnx


            End Select

        Catch ex As Exception
            If isetl = True Then
                grava_log_etl("erro ao abrir conexao ETL", "", ex.Message, etl)
                form1.email(7, "Ocorreu erro ao abrir conexao ETL! " & ex.Message, etl)
                End

            Else
                If IsNumeric(form1.ToolStripTextBox1.Text) And modo <> "desenv" Then
                Else
                    MessageBox.Show(Form.ActiveForm, "Erro oconexao: " & ex.Message)
                End If
            End If


        End Try

    End Function

    ''' <summary>
    ''' Returns an empty command for the first provider flag set to "True". Flags are checked in the
    ''' order oledb, mysqlclient/sqlite, oracleclient, postgreclient, firebirdclient, sqlclient,
    ''' which differs from acha_conexao's order. With no flag set, an ODBC command is returned.
    ''' </summary>
    Public Function ocommand1() As Object
        Dim sPath1 As String = sPath
        Dim projeto1 As String = projeto
        If Trim(INIRead(spathg, "geral", "conexgeral")) = "True" Then
            sPath1 = spathg
            projeto1 = "geral"
        End If
        If INIRead(sPath1, projeto1, "oledb") = "True" Then
            Dim cmd As New System.Data.OleDb.OleDbCommand
            Return cmd
        End If
        If INIRead(sPath1, projeto1, "mysqlclient") = "True" _
            Or INIRead(sPath1, projeto1, "sqlite") = "True" Then
            Dim cmd As New Devart.Data.Universal.UniCommand
            Return cmd
        End If
        If INIRead(sPath1, projeto1, "oracleclient") = "True" Then
            Dim cmd As New Devart.Data.Universal.UniCommand
            Return cmd
        End If

        If INIRead(sPath1, projeto1, "postgreclient") = "True" Then
            Dim cmd As New Devart.Data.Universal.UniCommand
            Return cmd
        End If
        If INIRead(sPath1, projeto1, "firebirdclient") = "True" Then
            Dim cmd As New FirebirdSql.Data.FirebirdClient.FbCommand
            Return cmd
        End If
        If INIRead(sPath1, projeto1, "sqlclient") = "True" Then
            Dim cmd As New System.Data.SqlClient.SqlCommand
            Return cmd
        End If

        Dim cmdx As New System.Data.Odbc.OdbcCommand
        Return cmdx
    End Function

End Module
