Imports CCubeX4
Imports CCubeX4.TxFactAlgorithm
Imports CCubeX4.TxDimAxis
Imports CCubeX4.TxDimModifier
Imports CCubeX4.TxDatasetAggrID
Imports CCubeX4.TxFactCountLevel
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports Devart.Data.MySql
Imports Devart.Data.PostgreSql
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Builds CCubeX4 OLAP cube files from per-module text definitions and a SQL query, either for one
''' company and module or for every pair in comma lists given on the command line. Form1_Load passes
''' the command line to monta_sql. For each pair, monta_sql reads tipo.txt, facts.txt,
''' dimension.txt, formula.txt, agregados.txt and sql.txt or query.memo under the module folder,
''' builds the connection string through pass, runs the query with ExecutaSQLDataTable, opens the
''' cube over the rows and saves a .cub file. ExecutaSQLDataTable picks the data provider from flags
''' read through INIRead or, in web mode, through inireadw from a settings database, and falls back
''' to xstring when the connection string is blank. The helpers read the fields modulo, moduloN,
''' vempresa, winc and vconex, which monta_sql sets inside its loops, so they give meaningful
''' results only after those are set. Progress goes to per-company HTML logs and final.txt, and the
''' run ends by opening the last log and terminating the process.
''' </summary>
Public Class Form_criaNET

    ''' <summary>
    ''' vconex holds the database kind chosen in monta_sql ("access", "sqlserver" or "paradox") and
    ''' is read by pass, so pass only behaves correctly after that classification; vppass receives
    ''' ppass's value inside pass; tconexao keeps the fourth line of tipo.txt.
    ''' </summary>
    Dim vconex, vppass, tconexao As Object
    ''' <summary>
    ''' modulo is the module folder below the startup path, including the bi\ or company\intranet\
    ''' prefix in those modes, while moduloN is the bare module name used as a settings key; rede
    ''' and parceiro steer Path and pparceiro, and Path writes propath.
    ''' </summary>
    Dim modulo1, sql11, cubo, moduloN, modulo, logtipo, rede, propath, parceiro As String
    Dim filtro(20, 5000) As Object, nfiltro(20) As Object
    ''' <summary>
    ''' Mode flag from the command line: "sim" puts module folders under bi\, "web" takes the query
    ''' and connection settings from the settings database through inireadw, and any other value
    ''' uses the plain module folder.
    ''' </summary>
    Dim winc As String = ""
    ''' <summary>
    ''' Line caches for INIRead: clines with cclines hold the last config_ file read and its path,
    ''' lines with slines the last layout.ini; a file is reread only when a different path is
    ''' requested (or, for config_ files, when utf is set), so edits to the same file during a run
    ''' are not seen.
    ''' </summary>
    Dim clines() As String, cclines As String, lines() As String, slines As String 'ini files
    Dim promodulo As String
    Dim xusuario() As String
    ''' <summary>
    ''' DeCifra hashes this string with MD5 and uses the 16-byte digest as the TripleDES key; des
    ''' and hashmd5 are shared, and DeCifra sets the key again at the start of every call, so a
    ''' fallback key from an earlier call never lingers.
    ''' </summary>
    Dim myKey As String = "<ENCRYPTION_KEY>"
    Dim des As New TripleDESCryptoServiceProvider
    Dim hashmd5 As New MD5CryptoServiceProvider
    Dim received As Boolean
    ''' <summary>
    ''' Company currently processed: it names the log file log\&lt;vempresa&gt;.html, selects rows
    ''' in inireadw and forms part of the saved cube file name.
    ''' </summary>
    Dim vempresa As String
    ''' <summary>
    ''' xstring reads [geral] conexgeral and stringODBC from this file; the config_ part of the name
    ''' routes INIRead to its cached reader.
    ''' </summary>
    Public spathg As String = Application.StartupPath + "\configs\config_geral.ini"


    ''' <summary>
    ''' Runs the whole build on load with the raw command line; monta_sql ends the process with End
    ''' after a run, so the form only serves as a progress display, and any exception escaping
    ''' monta_sql is shown in a message box before the form closes.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Cria cubo"
            logtipo = "html"
            monta_sql(Command())
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()

        End Try

    End Sub


    ''' <summary>
    ''' Looks up the option line for date part tipo in &lt;modulo&gt;\&lt;str&gt;_dataopcoes.ini,
    ''' whose lines read "part|flag|place". The first line whose part matches (trimmed,
    ''' case-insensitive) decides: flag True gives the place when xbi is "cubo", otherwise "fora do
    ''' cubo"; any other flag, or no matching line, gives "", which callers read as "do not add this
    ''' part". A missing file gives "fora do cubo", so every part is then added but left outside the
    ''' axes. Example: "ano|True|linha" with tipo "Ano" returns "linha".
    ''' </summary>
    Function temdata(tipo As String, str As String, xbi As String) As String
        temdata = ""
        If FileExists(Application.StartupPath & "\" & modulo & "\" & str & "_dataopcoes.ini") Then
            Dim sFile As String = Application.StartupPath & "\" & modulo & "\" & str & "_dataopcoes.ini"
            Using sr As New StreamReader(sFile, System.Text.Encoding.GetEncoding("UTF-8"))
            Dim sLine As String = ""

            Do While sr.Peek <> -1
                sLine = sr.ReadLine()
                Dim seg() As String
                If Trim(sLine) <> "" Then
                    seg = Split(sLine, "|")
                    If Trim(LCase(seg(0))) = Trim(LCase(tipo)) Then
                        If Trim(seg(1)) = "True" Then
                            If xbi = "cubo" Then
                                temdata = Trim(seg(2))
                            Else
                                temdata = "fora do cubo"
                            End If
                        End If
                        ' Returning here means a later line for the same part is never considered,
                        ' even when this line's flag is not True.
                        sr.Close()
                        Exit Function
                    End If
                End If
            Loop
            sr.Close()
            End Using
        Else
            temdata = "fora do cubo"
        End If
    End Function

    ''' <summary>
    ''' Drives the whole run. With more than four "/"-separated command segments it builds one cube:
    ''' comandos(4) is both company and module, comandos(6) the connection string and comandos(7)
    ''' the cube file prefix. Otherwise comandos(0) lists companies and comandos(1) modules, both
    ''' comma-separated, comandos(2) gives winc, and one cube is built for every company and module
    ''' pair; for example "e1,e2/vendas,estoque/sim" builds four.
    ''' </summary>
    Sub monta_sql(comman As Object)
        Dim secao As String = "secao 1"
        Me.Refresh()
        logtipo = "html"
        Dim lch As Integer = 0
        lch = 0

        Dim sFile As String, sr As StreamReader

        Dim base1 As String = ""
        Dim vem As String = ""
        Dim vcon1 As String = ""
        Dim vsql1 As String
        Dim cubo1 As String
        Dim porextenso As String
        Dim proparceiro As String
        Dim tipo1 As String
        Dim campo1 As String
        Dim cap1 As String
        Dim parceiro1 As String
        Dim extra As String
        Dim ext As String
        Dim promodulo As String
        Dim vari1 As String
        Dim setores() As Object
        Dim cols As Object
        Dim posicao As Object
        Dim move As Object
        Dim vmove As Object
        Dim consulta As Object
        Dim xrs As Object
        Dim key As Object
        Dim tab As Object
        Dim tabela As Object
        Dim comandos() As String = Split(Command(), "/")

        Dim emp As String
        Dim tabn() As String
        Dim lempresa() As String

        Dim vempl As Integer = 1
        Dim vempc As Integer = 1
        If UBound(comandos) > 3 Then
            modulo = comandos(4)

            If UBound(comandos) > 0 Then
                vem = comandos(3)
            Else
                vem = ""
            End If
            ' winc becomes "sim" only when comandos(3) is "criadatacubo" and there are at least
            ' ten segments, and "web" when comandos(9) is also "web"; otherwise single mode keeps
            ' winc empty.
            If vem = "criadatacubo" And UBound(comandos) >= 9 Then
                winc = "sim"
            End If
            If vem = "criadatacubo" And UBound(comandos) >= 9 Then
                If comandos(9) = "web" Then
                    winc = "web"
                End If
            End If

            vempresa = comandos(4)
        Else
            ' List mode needs the first three segments; vempl and vempc count the list entries, so
            ' "e1,e2" gives 2.
            Dim empresa As String = comandos(0)
            lempresa = Split(empresa, ",")
            vempl = UBound(lempresa) + 1
            tabn = Split(comandos(1), ",")
            vempc = UBound(tabn) + 1
            winc = Trim(comandos(2))
        End If

        ListBox1.Items.Clear()

        ' final.txt is emptied before any work; in the bi and web modes later steps append error
        ' texts and "ok" to it, so its content describes only this run.
        Dim FILEp As String = Application.StartupPath + "\" & IIf(winc = "sim", "bi\", "") & modulo & "\final.txt"
        Dim sw1 As New System.IO.StreamWriter(FILEp, False, System.Text.Encoding.GetEncoding("UTF-8"))
        sw1.WriteLine("")
        sw1.Close()

        ' One pass per company; in list mode vempresa is taken from the list here, while in single
        ' mode it stays comandos(4).
        For ki = 0 To vempl - 1
            If UBound(comandos) <= 3 Then
                vempresa = Trim(lempresa(ki))
            End If
            ' Each company's log is truncated once, before its modules are processed, and every
            ' later write for that company appends to it.
            Dim filelog As String = Application.StartupPath & "\log\" & vempresa & ".html"

            Dim swlog As New System.IO.StreamWriter(filelog, False, System.Text.Encoding.GetEncoding("UTF-8"))
            swlog.WriteLine("")
            swlog.Close()

            For k = 0 To vempc - 1
                If Not tabn Is Nothing Then
                    moduloN = Trim(tabn(k))
                Else
                    moduloN = modulo
                End If


                ' modulo is rebuilt from moduloN rather than extended, so the bi\ prefix appears
                ' exactly once on every pass.
                If winc = "sim" Then
                    modulo = "bi\" & moduloN
                End If


                Dim parce As String = ""
                Dim base11 As String = ""
                Dim apar As String = ""

                ' Web mode builds the module path company\intranet\module and reads no tipo.txt;
                ' base1 comes from comandos(6) only in single mode.
                If winc = "web" Then
                    If UBound(comandos) > 3 Then
                        modulo = comandos(4) & "\intranet\" & comandos(5)
                        base1 = comandos(6)
                    Else
                        modulo = lempresa(ki) & "\intranet\" & tabn(k)
                        vempresa = lempresa(ki)
                    End If
                Else
                    Dim fi As String = Application.StartupPath & "\" & modulo & "\tipo.txt"

                    Dim sr1 As New StreamReader(fi, System.Text.Encoding.GetEncoding("UTF-8"))
                    parce = sr1.ReadLine
                    base1 = sr1.ReadLine
                    base11 = sr1.ReadLine
                    tconexao = sr1.ReadLine
                    If Not sr1.EndOfStream Then
                        proparceiro = sr1.ReadLine
                    End If
                    If Not sr1.EndOfStream Then
                        cubo1 = sr1.ReadLine
                    End If
                    If Not sr1.EndOfStream Then
                        tipo1 = sr1.ReadLine
                    End If
                    If Not sr1.EndOfStream Then
                        vsql1 = sr1.ReadLine
                    End If
                    If Not sr1.EndOfStream Then
                        campo1 = sr1.ReadLine
                    End If
                    If Not sr1.EndOfStream Then
                        cap1 = sr1.ReadLine
                    End If
                    If Not sr1.EndOfStream Then
                        parce = sr1.ReadLine
                    End If
                    If Not sr1.EndOfStream Then
                        parceiro1 = sr1.ReadLine
                    End If
                    If Not sr1.EndOfStream Then
                        apar = sr1.ReadLine
                    End If
                    If Not sr1.EndOfStream Then
                        extra = sr1.ReadLine
                    End If

                    sr1.Close()

                    If ext = "PROSOFT" And Trim(vsql1) = "" Then
                        MsgBox("Atenção, campo default do período é requerido. Normalmente, anomes em <modulo>\tipo.txt", MsgBoxStyle.Information)
                    End If
                End If

                If InStr(LCase(base1), ".mdb") > 0 Or InStr(LCase(base1), "access") > 0 Then
                    vconex = "access"
                    porextenso = ".mdb"
                ElseIf InStr(LCase(base1), "sql server") > 0 Or vconex = "sqlserver" Or InStr(LCase(base1), "sql native") > 0 Then
                    vconex = "sqlserver"
                    porextenso = ".mdb"
                ElseIf InStr(LCase(base1), ".db") > 0 Then
                    vconex = "paradox"
                    porextenso = ".db"
                Else
                    vconex = "access"
                    porextenso = ".db"
                End If

                Dim vconex1() As String = Split(base11, ",")

                If InStr(LCase(promodulo), "System.Windows.Forms.Application.StartupPath") > 0 And Not ext = "PROSOFT" Then

                    promodulo = Trim(Replace(LCase(promodulo), "System.Windows.Forms.Application.StartupPath", Path()))
                End If

                ' This second classification assigns vconex in every branch, so its result
                ' replaces the one above. Text ".mdb" means access; "sql server" or "sql native",
                ' or vconex already "sqlserver" from an earlier pass (the field persists), means
                ' sqlserver; "paradox" means paradox; anything else means access. Example: base1
                ' "Driver={SQL Server};Server=s1" gives sqlserver.
                If InStr(LCase(base1), ".mdb") > 0 Then
                    vconex = "access"
                    porextenso = ".mdb"
                ElseIf InStr(LCase(base1), "sql server") > 0 Or vconex = "sqlserver" Or InStr(LCase(base1), "sql native") > 0 Then
                    vconex = "sqlserver"
                    porextenso = ".mdb"
                ElseIf InStr(LCase(base1), "paradox") > 0 Then
                    vconex = "paradox"
                    porextenso = ".db"
                Else
                    If vconex = "sqlserver" Then
                        vconex = "mysql"
                        porextenso = ""
                    Else
                        vconex = "access"
                        porextenso = ".db"
                    End If
                End If

                comandos = Split(comman, "/")

                Dim senha As String = ""
                ' Builds the connection string from base1 through pass. DSN, Interbase, Firebird,
                ' Paradox, SQL Server, Pervasive and Oracle descriptions use pass's result alone.
                ' dBase ones get Path()\modulo appended, which fills the DBQ= value that pass
                ' leaves open after inserting the password; for example
                ' "Driver={dBase};DBQ=c:\old" ends as the driver, the password and "DBQ=" followed
                ' by the folder. Every other kind gets promodulo appended.
                If InStr(LCase(base1), "dsn=") > 0 Or InStr(LCase(base1), "interbase") > 0 Or InStr(LCase(base1), "firebird") > 0 Or vconex = "paradox" Or vconex = "sqlserver" Or InStr(LCase(base1), "sql native") > 0 Or InStr(UCase(base1), "SQL SERVER") > 0 _
                     Or InStr(UCase(base1), "PERVASIVE") > 0 Or InStr(UCase(base1), "ORACLE") > 0 Then
                    senha = Trim(pass(base1))


                ElseIf InStr(LCase(base1), "dbf") > 0 Or InStr(LCase(base1), "dbase") > 0 Then
                    senha = Trim(pass(base1)) & Path() & "\" & modulo

                Else
                    senha = Trim(pass(base1)) & Trim(promodulo)

                End If


                Dim senha1 As String = senha

                Dim apara As String
                If Trim(apar) = "" Then
                    apara = senha
                Else

                    apara = Trim(pass(apar)) & Trim(promodulo)

                End If

                Dim modulo3 As String = modulo
                If UBound(comandos) >= 7 Then
                    tab = comandos(7)

                End If
                parce = ""

                comandos = Split(Command(), "/")

                ' emp is "criadatacubo" in list mode, so the branch filter step below treats both
                ' modes alike.
                If UBound(comandos) > 0 And UBound(comandos) > 3 Then
                    emp = comandos(3)
                Else
                    emp = "criadatacubo"
                End If

                ' In single mode the connection string replaces the one built above. "/" separates
                ' command segments, so slashes inside the string are passed as "*" and restored
                ' here; for example "Data Source=a*b" becomes "Data Source=a/b".
                If UBound(comandos) > 3 Then
                    senha = Trim(comandos(6))
                    senha = Replace(Trim(comandos(6)), "*", "/")
                End If

                Dim proce As Boolean = False

                If parce = "direto" Then
                    proce = True
                End If

                ' The final query is chosen in this order of precedence: in web mode, query.memo
                ' read just before execution; then the vw_ view rule for certain module names;
                ' then sql.txt when present; then query.memo in list mode; and otherwise "Select *
                ' from <modulo>".
                Dim strSQLx As String = "Select * from " & UCase(modulo)

                If UBound(comandos) <= 3 Then

                    Dim fi3 As String = Application.StartupPath & "\" & modulo & "\query.memo"
                    If System.IO.File.Exists(fi3) = True Then
                        Dim sr3 As New StreamReader(fi3, System.Text.Encoding.GetEncoding("UTF-8"))
                        strSQLx = ""

                        Do Until Not sr3.Peek <> -1
                            strSQLx = strSQLx + " " + sr3.ReadLine
                        Loop
                        sr3.Close()

                    End If


                End If

                Dim cubotran As String
                Dim strSQL As String = ""
                Dim strSQL1 As String = ""

                ' The cube is disabled while facts and dimensions are redefined and is re-enabled
                ' once the definition is complete; base facts are cleared so those of the previous
                ' company or module do not carry over.
                dcube1.Enabled = False
                dcube1.Cube.BaseFacts.Clear()

                '============================================================================================
                '
                '   Facts
                '
                '=========================================================================================

                secao = "secao 2"

                cubotran = Application.StartupPath & "\" & modulo & "\facts.txt"

                ' A missing facts.txt is logged, and Exit For leaves the module loop, so the
                ' remaining modules of this company are skipped and the next company starts.
                If File.Exists(cubotran) = False Then

                    Dim fil As String = Application.StartupPath & "\log\" & vempresa & ".html"

                    Dim swl As New System.IO.StreamWriter(fil, True, System.Text.Encoding.GetEncoding("UTF-8"))
                    swl.WriteLine("<br>Empresa ou módulo não encontrado: " & vempresa & " modulo: " & modulo)
                    swl.Close()

                    Exit For
                End If

                Dim sr11 As StreamReader
                sr11 = New StreamReader(cubotran, System.Text.Encoding.GetEncoding("UTF-8"))

                Dim txt3 As String, ncol As Integer
                ncol = -1


                ' facts.txt holds one fact per non-empty line, with comma-separated fields that
                ' are trimmed: 0 field name, 3 caption, 4 "N" to hide, 5 number format, 6 the
                ' value passed as third argument of Facts.Add. A line with fewer than five fields
                ' adds nothing and disables any fact already named like its first field.
                Do While sr11.Peek <> -1

                    txt3 = sr11.ReadLine()
                    Dim seg() As String

                    If Trim(txt3) <> "" Then
                        seg = Split(txt3, ",")

                        'separa e limpa espacos 
                        For i1 = 0 To UBound(seg)
                            seg(i1) = Trim(seg(i1))
                        Next

                        Dim ativa As Boolean = False
                        If UBound(seg) >= 4 And ativa = False Then

                            Dim fconta As String
                            ' A missing, zero or non-numeric seventh field becomes 1, since Val of
                            ' such text is 0.
                            If UBound(seg) >= 6 Then
                                fconta = Val(seg(6))
                            Else
                                fconta = 1
                            End If
                            If Val(fconta) = 0 Then
                                fconta = 1
                            End If
                            ' ncol counts the added facts and indexes dcube1.Facts, which assumes
                            ' view facts keep the order in which they were added; vari1 keeps the
                            ' last index so that formula facts continue the numbering.
                            ncol = ncol + 1
                            vari1 = CStr(ncol)

                            dcube1.Cube.BaseFacts.Add(seg(0), "")
                            dcube1.Cube.Facts.Add(Trim(seg(0)), Trim(seg(0)), fconta)

                            dcube1.Facts(ncol).Caption = Trim(seg(3))
                            dcube1.TotalsString = "Totais"
                            Dim xtemp As CCubeX4.IViewFact

                            ' The name match is trimmed and case-insensitive, so it also reaches a
                            ' fact that was defined earlier with different casing.
                            For Each xtemp In dcube1.Facts
                                If Trim(LCase(xtemp.Name)) = Trim(LCase(seg(0))) Then
                                    If Trim(seg(4)) = "N" Then
                                        xtemp.Visible = False
                                    Else
                                        xtemp.Visible = True
                                    End If
                                End If
                            Next

                            Dim formato As String = ""
                            If UBound(seg) >= 5 Then


                                ' Format rules: "0" or empty gives a grouped integer mask ending
                                ' in one 0; "Original" keeps the library default; "Percentual"
                                ' shows two decimals with %; a number n gives n decimals, and any
                                ' other text gives 2. Example: "3" gives
                                ' "###,###,###,###,###,###,##0.000".
                                If Trim(seg(5)) = "0" Or Trim(seg(5)) = "" Then
                                    formato = "###,###,###,###,###,###,##"
                                    dcube1.Facts(ncol).Appearance.Format = formato & New String("0", Val(seg(5)) + 1)

                                Else
                                    If seg(5) = "Original" Then

                                    ElseIf seg(5) = "Percentual" Then
                                        formato = "###,###,0.00%"
                                        dcube1.Facts(ncol).Appearance.Format = formato
                                    Else
                                        formato = "###,###,###,###,###,###,##"
                                        Dim decimais As String = seg(5)
                                        If Not IsNumeric(decimais) Then
                                            decimais = "2"
                                        End If
                                        dcube1.Facts(ncol).Appearance.Format = formato & "0." & New String("0", decimais)
                                    End If

                                End If

                            End If

                        Else
                            Dim xtemp As CCubeX4.IViewFact
                            For Each xtemp In dcube1.Facts
                                If Trim(LCase(xtemp.Name)) = Trim(LCase(seg(0))) Then
                                    xtemp.Enabled = False
                                End If
                            Next
                        End If
                    End If
                Loop

                sr11.Close()

                Dim arqdinam As String = ""

                ' comandos(12) names an optional field list: setup.ini, section <modulo>, key
                ' <name>_campos, holds comma-separated dimension names, and only those dimensions
                ' are added below. The entries are compared with the trimmed first field exactly
                ' as written, so case and spaces count.
                If UBound(comandos) >= 12 Then
                    arqdinam = comandos(12)
                    If arqdinam <> "" Then
                        Dim setor1 As Object = ReadIniValue(Application.StartupPath & "\setup.ini", Trim(modulo), arqdinam & "_campos")

                        setores = Split(setor1, ",")

                    End If

                End If

                '================================================
                '
                '  DIMENSOES
                '
                '================================================
                cubotran = Application.StartupPath & "\" & modulo & "\dimension.txt"
                ' Same rule as for facts.txt: a missing dimension.txt skips the remaining modules
                ' of this company.
                If File.Exists(cubotran) = False Then
                    Dim fili As String = Application.StartupPath & "\log\" & vempresa & ".html"
                    Dim swl1 As New System.IO.StreamWriter(fili, True, System.Text.Encoding.GetEncoding("UTF-8"))
                    swl1.WriteLine("<br>Empresa ou módulo não encontrado: " & vempresa & " modulo: " & modulo)
                    swl1.Close()

                    Exit For
                End If
                Dim srIn1 As StreamReader

                srIn1 = New StreamReader(cubotran, System.Text.Encoding.GetEncoding("UTF-8"))

                ncol = -1
                Dim k3 As Integer = ncol

                Dim plista As Integer = 0
                ' comandos(11) = "ngeral" lets through dimensions flagged P in their seventh field
                ' and, in the branch loop below, sets usa to 0.
                If UBound(comandos) >= 11 Then
                    If comandos(11) = "ngeral" Then
                        plista = 1
                    End If
                End If

                Dim acont As Boolean
                ncol = -1
                Dim kk As Integer = 1
                acont = True
                ' dimension.txt fields are: 0 name, 1 caption, 2 axis value for Add and MoveTo, 5
                ' width, 6 and 7 P flags, 9 "Data", and 10 and 11 the date options. Reading stops
                ' at the first line that is exactly empty, so anything after a blank line is
                ' ignored; lines with fewer than four fields that hold only spaces are skipped.
                Do While srIn1.Peek <> -1 And acont = True

                    txt3 = srIn1.ReadLine()
                    Dim seg() As String
                    seg = Split(txt3, ",")

                    Dim prossegue1 As Boolean = True
                    If UBound(seg) >= 6 Then
                        ' A line whose seventh field is P is skipped unless ngeral was given, and
                        ' one whose eighth field is P is skipped regardless, both only while cols
                        ' is empty; a command line of exactly /silence or /silence1 keeps such
                        ' lines.
                        If Trim(seg(6)) = "P" And plista = 0 And cols = "" Then
                            prossegue1 = False
                        End If
                    End If
                    If UBound(seg) >= 7 Then
                        If Trim(seg(7)) = "P" And cols = "" Then
                            prossegue1 = False
                        End If
                    End If

                    If prossegue1 = False And (LCase(Command()) = "/silence" Or LCase(Command()) = "/silence1") Then
                        prossegue1 = True
                    End If

                    If prossegue1 = True Then
                        If UBound(seg) >= 3 And Trim(txt3) <> "" Then
                            Dim prosseguir As Boolean = False
                            If arqdinam <> "" Then
                                Dim i2 As Integer = 0
                                For i2 = 0 To UBound(setores)
                                    If Trim(seg(0)) = setores(i2) Then
                                        prosseguir = True
                                    End If
                                Next
                            End If

                            If Trim(arqdinam) = "" Or (Not arqdinam = "" And prosseguir = True) Then


                                Dim tipodim As String = ""
                                If UBound(seg) >= 9 Then
                                    If Trim(seg(9)) = "Data" Then
                                        tipodim = seg(9)
                                    End If
                                End If
                                Dim consultas As String = ""
                                Dim consultes As String = ""
                                If UBound(seg) >= 9 Then
                                    If Trim(seg(9)) = "Data" Then
                                        tipodim = seg(9)
                                    End If
                                End If

                                If UBound(seg) >= 10 Then
                                    consultas = Trim(seg(10))
                                End If
                                If UBound(seg) >= 11 Then
                                    consultes = Trim(seg(11))
                                End If

                                Dim passa As Boolean = True

                                ' Date handling, traced: seg(9) "Data" with seg(10) "True" and
                                ' seg(11) "True" adds a visible DateTime dimension on axis seg(2);
                                ' with seg(11) set to anything else, the DateTime dimension is
                                ' added invisible. A "Data" line without seg(10) "True" falls
                                ' through to the plain dimension below, like any other line.
                                If tipodim = "Data" And consultas = "True" Then
                                    If Not Trim(consultes) = "True" Then
                                        passa = False
                                    End If
                                End If

                                If tipodim = "Data" And consultas = "True" Then
                                    If passa = True Then
                                        dcube1.Cube.Dims.Add(Trim(seg(0)), Trim(seg(0)), TxOLAPFieldType.xoft_DateTime, Val(seg(2))).MoveTo(Val(seg(2)), -1)

                                    Else
                                        dcube1.Cube.Dims.Add(Trim(seg(0)), Trim(seg(0)), TxOLAPFieldType.xoft_DateTime, xda_invisible)
                                    End If
                                    dcube1.Cube.Dims(Trim(seg(0))).Caption = Trim(seg(1))


                                    ' Each calculated date part (year, month, day, hour, week,
                                    ' weekday) is added when temdata returns non-empty text, and
                                    ' it starts outside the axes. "linha" moves it to the vertical
                                    ' axis, and any other place except "fora do cubo" moves it to
                                    ' the horizontal one. Example: for field dtvenda captioned
                                    ' Data with option "ano|True|linha", "Ano (dtvenda)" is added
                                    ' with caption "Ano (Data)" on the vertical axis. temdata
                                    ' lowercases both sides, so the varying capitalisation of part
                                    ' names in these calls does not matter.
                                    If Not temdata("ano", Trim(seg(0)), "cubo") = "" Then
                                        dcube1.Cube.Dims.AddCalculated("Ano (" & Trim(seg(0)) & ")", Trim(seg(0)), xmt_y_split, xda_outside)
                                        dcube1.Cube.Dims("Ano (" & Trim(seg(0)) & ")").Caption = "Ano (" & Trim(seg(1)) & ")"
                                        Dim onde As String = temdata("ano", Trim(seg(0)), "cubo")

                                        If Not LCase(onde) = "fora do cubo" Then
                                            If LCase(onde) = "linha" Then
                                                dcube1.Cube.Dims("Ano (" & Trim(seg(0)) & ")").MoveTo(xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Ano (" & Trim(seg(0)) & ")").MoveTo(xda_horizontal, -1)

                                            End If

                                        End If

                                    End If

                                    If Not temdata("mês", Trim(seg(0)), "cubo") = "" Then
                                        dcube1.Cube.Dims.AddCalculated("Mês (" & Trim(seg(0)) & ")", Trim(seg(0)), xmt_m_split, xda_outside)
                                        dcube1.Cube.Dims("Mês (" & Trim(seg(0)) & ")").Caption = "Mês (" & Trim(seg(1)) & ")"
                                        Dim onde As String = temdata("mês", Trim(seg(0)), "cubo")

                                        If Not LCase(onde) = "fora do cubo" Then
                                            If LCase(onde) = "linha" Then
                                                dcube1.Cube.Dims("Mês (" & Trim(seg(0)) & ")").MoveTo(xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Mês (" & Trim(seg(0)) & ")").MoveTo(xda_horizontal, -1)

                                            End If

                                        End If

                                    End If
                                    If Not temdata("dia", Trim(seg(0)), "cubo") = "" Then
                                        dcube1.Cube.Dims.AddCalculated("Dia (" & Trim(seg(0)) & ")", Trim(seg(0)), xmt_d_split, xda_outside)
                                        dcube1.Cube.Dims("Dia (" & Trim(seg(0)) & ")").Caption = "Dia (" & Trim(seg(1)) & ")"
                                        Dim onde As String = temdata("Dia", Trim(seg(0)), "cubo")

                                        If Not LCase(onde) = "fora do cubo" Then
                                            If LCase(onde) = "linha" Then
                                                dcube1.Cube.Dims("Dia (" & Trim(seg(0)) & ")").MoveTo(xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Dia (" & Trim(seg(0)) & ")").MoveTo(xda_horizontal, -1)

                                            End If

                                        End If
                                    End If
                                    If Not temdata("Hora", Trim(seg(0)), "cubo") = "" Then
                                        dcube1.Cube.Dims.AddCalculated("Hora (" & Trim(seg(0)) & ")", Trim(seg(0)), xmt_hour_split, xda_outside)
                                        dcube1.Cube.Dims("Hora (" & Trim(seg(0)) & ")").Caption = "Hora (" & Trim(seg(1)) & ")"
                                        Dim onde As String = temdata("Hora", Trim(seg(0)), "cubo")

                                        If Not LCase(onde) = "fora do cubo" Then
                                            If LCase(onde) = "linha" Then
                                                dcube1.Cube.Dims("Hora (" & Trim(seg(0)) & ")").MoveTo(xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Hora (" & Trim(seg(0)) & ")").MoveTo(xda_horizontal, -1)

                                            End If

                                        End If
                                    End If

                                    If Not temdata("semana do ano", Trim(seg(0)), "cubo") = "" Then
                                        dcube1.Cube.Dims.AddCalculated("Semana (" & Trim(seg(0)) & ")", Trim(seg(0)), xmt_w_split, xda_outside)
                                        dcube1.Cube.Dims("Semana (" & Trim(seg(0)) & ")").Caption = "Semana (" & Trim(seg(1)) & ")"
                                        Dim onde As String = temdata("Semana do Ano", Trim(seg(0)), "cubo")

                                        If Not LCase(onde) = "fora do cubo" Then
                                            If LCase(onde) = "linha" Then
                                                dcube1.Cube.Dims("Semana (" & Trim(seg(0)) & ")").MoveTo(xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Semana (" & Trim(seg(0)) & ")").MoveTo(xda_horizontal, -1)

                                            End If

                                        End If
                                    End If

                                    If Not temdata("dia da semana", Trim(seg(0)), "cubo") = "" Then
                                        dcube1.Cube.Dims.AddCalculated("Dia da Semana (" & Trim(seg(0)) & ")", Trim(seg(0)), xmt_dw_split, xda_outside)
                                        dcube1.Cube.Dims("Dia da Semana (" & Trim(seg(0)) & ")").Caption = "Dia da Semana (" & Trim(seg(1)) & ")"
                                        Dim onde As String = temdata("Dia da Semana", Trim(seg(0)), "cubo")

                                        If Not LCase(onde) = "fora do cubo" Then
                                            If LCase(onde) = "linha" Then
                                                dcube1.Cube.Dims("Dia da Semana (" & Trim(seg(0)) & ")").MoveTo(xda_vertical, -1)
                                            Else
                                                dcube1.Cube.Dims("Dia da Semana (" & Trim(seg(0)) & ")").MoveTo(xda_horizontal, -1)

                                            End If

                                        End If
                                    End If
                                End If

                                ' Plain dimensions (no xoft type) are placed on axis seg(2); a
                                ' date dimension already added above is not added a second time.
                                If passa = True Then
                                    If tipodim = "Data" And consultas = "True" Then

                                    Else
                                        ncol = ncol + 1
                                        dcube1.Cube.Dims.Add(Trim(seg(0)), Trim(seg(0)), TxOLAPFieldType.xoft_None, Val(seg(2))).MoveTo(Val(seg(2)), -1)
                                        dcube1.Cube.Dims(Trim(seg(0))).Caption = Trim(seg(1))
                                    End If

                                End If


                                ' The width applies to the view dimension, and only when the sixth
                                ' field is numeric.
                                If UBound(seg) >= 5 Then
                                    If IsNumeric(seg(5)) Then
                                        dcube1.Dims(Trim(seg(0))).Width = Val(seg(5))
                                    End If

                                End If

                            End If
                        ElseIf txt3 = "" Then
                            acont = False
                        End If
                    End If
                Loop

                srIn1.Close()

                ' Formulas are read only outside web mode; formula.txt must then exist, because
                ' opening a missing file throws an exception that ends the run through
                ' Form1_Load's message box.
                If (move = "" Or (move <> "" And vmove = "")) And Not winc = "web" Then
                    Dim seg() As String
                    Dim txt2 As String

                    Dim temdelta As Object = 0

                    Dim arquivoformula As String = Application.StartupPath & "\" & modulo & "\formula.txt"

                    Dim sro As StreamReader = New StreamReader(arquivoformula, System.Text.Encoding.GetEncoding("UTF-8"))

                    ' formula.txt fields are: 0 name, 1 expression, 2 caption, 3 "N" to hide, and,
                    ' when there are exactly five fields, 4 the decimals. Commas inside
                    ' expressions are written as ";" because "," separates fields, and they are
                    ' restored before AddFormula.
                    Do While sro.Peek <> -1
                        txt2 = sro.ReadLine()
                        seg = Split(txt2, ",")

                        If UBound(seg) >= 3 Then
                            ' vari1 is text holding the last fact index and is added to
                            ' numerically, so with three facts (vari1 "2") the first formula
                            ' becomes Facts(3).
                            vari1 = vari1 + 1
                            ' The Delta function is registered at most once per module, on the
                            ' first formula whose expression mentions delta; temdelta records that
                            ' this has been done.
                            If InStr(LCase(seg(1)), "delta") > 0 And temdelta = 0 Then
                                dcube1.Cube.CalcContext.Functions.Add("Delta(Val1, Val2)=if(Val1!=0, (Val2-Val1)/%Val1, 0)")
                                temdelta = 1
                            End If
                            dcube1.Cube.Facts.AddFormula(Trim(seg(0)), Replace(Trim(seg(1)), ";", ","))
                            dcube1.Facts(vari1).Caption = Trim(seg(2))

                            If UBound(seg) = 4 Then
                                ' Decimals: a non-numeric value becomes 2; 0 gives the format "0";
                                ' n gives "0." followed by n zeros, so 2 gives "0.00".
                                If Not IsNumeric(seg(4)) Then
                                    seg(4) = "2"
                                End If
                                If seg(4) = 0 Then
                                    dcube1.Facts(vari1).Appearance.Format = New String("0", Val(seg(4)) + 1)

                                Else
                                    dcube1.Facts(vari1).Appearance.Format = New String("0", 1) & "." & New String("0", seg(4))
                                End If
                            End If
                            Dim xtemp As CCubeX4.IViewFact

                            For Each xtemp In dcube1.Facts
                                If Trim(LCase(xtemp.Name)) = Trim(LCase(seg(0))) Then
                                    If Trim(seg(3)) = "N" Then
                                        xtemp.Visible = False
                                    Else
                                        xtemp.Visible = True
                                    End If
                                End If
                            Next


                        End If
                    Loop
                    sro.Close()

                End If

                secao = "Secao 2a"
                '
                'Arquivo de estatísticas de agregados

                If FileExists(Path() & "\" & modulo & "\agregados.txt") Then

                    ' When agregados.txt exists, a RecCount base fact counting source rows is
                    ' added together with a RecCount fact that sums it. The file's "basica",
                    ' "grupo" and "grupo agregado" lines set the caption (field 1) and, with "S"
                    ' in field 2, the visibility of the record count, child-member count and
                    ' leaf-member count facts.
                    dcube1.Cube.BaseFacts.Add("RecCount", "").SourceAggregator = xdsa_COUNT
                    dcube1.Cube.Facts.Add("RecCount", "RecCount", xfaa_SUM)

                    Dim existe As Boolean

                    existe = False
                    Dim sra As StreamReader
                    cubotran = Application.StartupPath & "\" & modulo & "\agregados.txt"
                    sra = New StreamReader(cubotran, System.Text.Encoding.GetEncoding("UTF-8"))

                    Do While sra.Peek <> -1
                        txt3 = sra.ReadLine()

                        If Trim(txt3) <> "" Then
                            Dim seg() As String = Split(txt3, ",")
                            If Trim(LCase(seg(0))) = "basica" Then

                                dcube1.Cube.Facts("RecCount").Caption = Trim(seg(1))
                                dcube1.Facts("RecCount").Appearance.Format = New String("0", 1) & "." & New String("0", 0)
                                If Trim(seg(2)) = "S" Then

                                    Dim xtemp As CCubeX4.IViewFact
                                    ' Facts(Count - 1) is taken to be the fact added last.
                                    xtemp = dcube1.Facts(dcube1.Cube.Facts.Count - 1)
                                    xtemp.Visible = True

                                End If
                                existe = True
                            End If


                            If Trim(LCase(seg(0))) = "grupo" Then

                                dcube1.Cube.Facts.Add("GroupMembersCount", "RecCount", xfam_COUNT).CountLevel = xfcnt_CHILDCOUNT
                                dcube1.Cube.Facts(dcube1.Cube.Facts.Count - 1).Caption = Trim(seg(1))
                                dcube1.Facts(dcube1.Cube.Facts.Count - 1).Appearance.Format = New String("0", 1) & "." & New String("0", 0)
                                ' GroupMembersCount starts hidden and becomes visible only with
                                ' "S".
                                dcube1.Facts("GroupMembersCount").Visible = False
                                If Trim(seg(2)) = "S" Then
                                    Dim xtemp As CCubeX4.IViewFact
                                    xtemp = dcube1.Facts(dcube1.Cube.Facts.Count - 1)
                                    xtemp.Visible = True
                                End If
                            End If
                            If Trim(LCase(seg(0))) = "grupo agregado" Then


                                dcube1.Cube.Facts.Add("AllMembersCount", "RecCount", xfam_COUNT).CountLevel = xfcnt_LEAFCOUNT
                                dcube1.Cube.Facts(dcube1.Cube.Facts.Count - 1).Caption = Trim(seg(1))
                                dcube1.Facts(dcube1.Cube.Facts.Count - 1).Appearance.Format = New String("0", 1) & "." & New String("0", 0)
                                If Trim(seg(2)) = "S" Then
                                    Dim xtemp As CCubeX4.IViewFact
                                    xtemp = dcube1.Facts(dcube1.Cube.Facts.Count - 1)
                                    xtemp.Visible = True
                                End If
                            End If


                        End If

                    Loop
                    sra.Close()
                    ' Without a "basica" line the RecCount fact is disabled rather than removed.
                    If Not existe Then
                        Dim xtemp As CCubeX4.IViewFact
                        xtemp = dcube1.Facts("RecCount")
                        xtemp.Enabled = False
                    End If

                    Dim k4 As Integer = 3

                End If

                dcube1.Enabled = True

                ' Resets the query to "Select * from <modulo>" in single mode, or when query.memo
                ' is absent, before sql.txt and the view rule get the chance to replace it.
                If UBound(comandos) > 3 Or Not System.IO.File.Exists(Application.StartupPath & "\" & modulo & "\query.memo") Then
                    strSQLx = "Select * from " & Trim(modulo)
                End If

                Dim cah1 As String = ""
                Dim cah2 As String = ""
                Dim cah3 As String = ""
                Dim cah4 As String = ""

                If FileExists(Path() & "\" & modulo & "\sql.txt") = True Then
                    strSQLx = ""
                    Dim txt2 As String = "."
                    strSQL = ""
                    strSQL1 = ""

                    cah1 = ""
                    cah2 = ""
                    cah3 = ""
                    cah4 = ""

                    sFile = Application.StartupPath & "\" & modulo & "\sql.txt"

                    sr = New StreamReader(sFile, System.Text.Encoding.GetEncoding("UTF-8"))

                    Do While sr.Peek <> -1 And Trim(txt2) <> ""

                        txt2 = sr.ReadLine

                        If Len(strSQLx) < 500 Then
                            strSQLx = strSQLx & " " & txt2

                        ElseIf Len(strSQL) < 500 Then
                            strSQL = strSQL & " " & txt2

                        ElseIf Len(strSQL1) < 500 Then
                            strSQL1 = strSQL1 & " " & txt2

                        ElseIf Len(cah1) < 500 Then
                            cah1 = cah1 & " " & txt2

                        ElseIf Len(cah2) < 500 Then
                            cah2 = cah2 & " " & txt2

                        ElseIf Len(cah3) < 500 Then
                            cah3 = cah3 & " " & txt2

                        Else
                            cah4 = cah4 & " " & txt2

                        End If


                    Loop

                    sr.Close()

                End If

                ' Module names containing this substring always query the view named vw_ followed
                ' by the module, overriding sql.txt.
                If InStr(LCase(modulo), "gfood") <> 0 Then
                    strSQLx = "Select * from vw_" & modulo
                End If

                Dim rs As ADODB.Recordset
                Dim strSQL2 As String = ""
                Dim strSQL3 As String = ""
                Dim strSQL4 As String = ""
                ' vcon1 is the connection string built from base1 or taken from comandos(6);
                ' ExecutaSQLDataTable falls back to xstring only when it is blank.
                vcon1 = senha

                Dim usa As Integer = 0
                Dim consq As Object
                Dim consql As Object
                Dim para6 As Object

                ' comandos(8), for example "loja=1,2;3", lists branch filters after its "=";
                ' without "sumus" in comandos(10), splitting on commas gives "1" and "2;3", so usa
                ' is 2.
                If emp = "criadatacubo" And UBound(comandos) >= 8 Then
                    consq = comandos(8)
                    If consq <> "" Then

                        para6 = InStr(consq, "=")
                        If UBound(comandos) >= 10 Then
                            consql = comandos(10)
                        Else
                            consql = ""
                        End If
                        If consql = "sumus" Then
                            consulta = Split(xusuario(Mid(consq, para6 + 1)), ",")
                        Else
                            consulta = Split(Mid(consq, para6 + 1), ",")
                        End If
                        If UBound(consulta) = -1 Then
                            Err.Raise(101)
                            End
                        End If
                        usa = UBound(consulta) + 1
                    End If

                    xrs = strSQLx
                End If

                secao = "Secao 2b"
                '====================================================================
                '
                '                   log
                '
                '====================================================================


                Dim filename As String

                ' Outside the bi and web modes the shared log_cubo.html is used, and it is emptied
                ' when setup.ini [Default] log_zera is exactly SIM; otherwise the company log gets
                ' a separating blank line.
                If Not winc = "sim" And Not winc = "web" Then
                    filename = Application.StartupPath & "\log_cubo.html"

                    If ReadIniValue(Application.StartupPath & "\setup.ini", "Default", "log_zera") = "SIM" Then

                        Dim sw As New System.IO.StreamWriter(filename, False, System.Text.Encoding.GetEncoding("UTF-8"))
                        sw.WriteLine()
                        sw.Close()
                    End If
                Else

                    filename = Application.StartupPath & "\log\" & vempresa & ".html"
                    Dim sw As New System.IO.StreamWriter(filename, True, System.Text.Encoding.GetEncoding("UTF-8"))
                    sw.WriteLine()
                    sw.Close()
                End If
                secao = "secao 3"
                Dim sw1a As New System.IO.StreamWriter(filename, True, System.Text.Encoding.GetEncoding("UTF-8"))
                sw1a.WriteLine("<br>Iniciando. Abrindo conexão. " & vempresa & " " & Now)
                sw1a.Close()
                ListBox1.Items.Add("Iniciando. Abrindo conexão. " & vempresa & Now)
                secao = "secao 3-2"

                '=============================================================================================================
                'Analisando cada filial
                Dim campo As Object = ReadIniValue(Application.StartupPath & "\filtros.ini", "campo", "campo")
                Do
                    lch = 1
                    ' ngeral forces usa to 0, so the branch loop runs once.
                    If UBound(comandos) >= 11 Then
                        If comandos(11) = "ngeral" Then
                            usa = 0
                        End If
                    End If
                    ' Runs usa + 1 times; filial only names the pass (the filter "2;3" gives "
                    ' Loja: 2 e 3") and is overwritten with the error text if the pass fails.
                    For iloja = 0 To Val(usa)
                        Dim filial As Object

                        If iloja < Val(usa) Then
                            If Not iloja = Val(usa) Then
                                filial = " Loja: " & Replace(consulta(iloja), ";", " e ")
                            End If
                        Else
                            filial = ""
                            If UBound(comandos) >= 10 Then
                                consql = comandos(10)
                            Else
                                consql = ""
                            End If
                            If consql = "sumus" And UBound(comandos) >= 8 Then
                                consq = comandos(8)
                                If consq <> "" Then
                                    para6 = InStr(consq, "=")
                                    filial = " " & Mid(consq, para6 + 1)
                                End If


                            End If
                        End If

                        Dim inicio As Date

                        inicio = Now()
                        If LCase(Command()) = "/silence" Or LCase(Command()) = "/silence1" Then
                            strSQLx = sql11
                        End If

                        Dim keyval As Object = key
                        Dim csqm As String = strSQLx
                        secao = "secao 3a"

                        ' In web mode the query always comes from query.memo. If that file is
                        ' missing, the failure is logged and Exit For leaves only the branch loop,
                        ' so the steps after the loop, including the "ok" line in final.txt, still
                        ' run.
                        If winc = "web" Then

                            Dim fi13 As String = Application.StartupPath & "\" & modulo & "\query.memo"
                            If Not System.IO.File.Exists(fi13) = True Then


                                Dim fil As String = Application.StartupPath & "\log\" & vempresa & ".html"
                                Dim swl As New System.IO.StreamWriter(fil, True, System.Text.Encoding.GetEncoding("UTF-8"))
                                swl.WriteLine("<br>Empresa ou módulo não encontrado: " & vempresa & " modulo: " & modulo)
                                swl.Close()

                                Exit For

                            Else

                                Dim sr13 As New StreamReader(fi13, System.Text.Encoding.GetEncoding("UTF-8"))

                                strSQLx = ""
                                Do Until Not sr13.Peek <> -1
                                    Dim linec As String = sr13.ReadLine
                                    strSQLx = strSQLx + " " + linec
                                Loop
                                sr13.Close()
                            End If
                        End If

                        Try
                            ' All seven buffers are joined in order to form the query.
                            Dim rs1 As DataTable = ExecutaSQLDataTable(strSQLx & strSQL & strSQL1 & cah1 & cah2 & cah3 & cah4, vcon1)

                            rs = ConvertToRecordset(rs1)

                            ' A Nothing recordset closes the form and leaves monta_sql without
                            ' logging, writing final.txt or opening the log.
                            If rs Is Nothing Then

                                Me.Close()
                                Exit Sub

                            End If

                            ' An empty result raises error 100, which the handler below reports as
                            ' "Sem dados"; the cube is opened only when there are rows.
                            If rs.EOF = False Then
                                dcube1.Cube.Active = False

                                dcube1.Cube.Open(rs, -1)
                                dcube1.Active = True
                            Else
                                Err.Raise(100)
                            End If

                            ListBox1.Items.Add("fim SQL")

                            Dim emand As Boolean = False

                            secao = "secao 3b"

                            Dim cubosf As String
                            ' Cube file: in single mode it is comandos(7) with "path" replaced
                            ' case-insensitively by the startup path, followed by the company
                            ' name, so "path\cubos\" and company e1 give <startup>\cubos\e1.cub;
                            ' in list mode it is <startup>\<modulo>\cubos\<company>_<module>.cub.
                            If UBound(comandos) > 3 Then
                                cubosf = Replace(Trim(comandos(7)), "path", Application.StartupPath, , , CompareMethod.Text) + vempresa
                            Else
                                cubosf = Application.StartupPath & "\" & modulo & "\cubos\" & vempresa & "_" & moduloN
                            End If
                            Dim cubosf2 As String = cubosf

                            cubosf = cubosf & ".cub"
                            ListBox1.Items.Add("Salvando cubo..")
                            ' The file name gets .cub appended here; success is logged with the
                            ' time only after Save returns.
                            dcube1.Cube.Save((cubosf))

                            Dim sw16 As New System.IO.StreamWriter(filename, True, System.Text.Encoding.GetEncoding("UTF-8"))
                            sw16.WriteLine("<BR>Cubo criado com sucesso em: " & cubosf & "<br>  Hora: " & Now)
                            sw16.Close()


                            ListBox1.Items.Add("Fim")

                            If Trim(tabela) <> "" Then
                                Exit For
                            End If
                        Catch ex As Exception



                            ' Error 100 is the empty-result case; for any other error, its
                            ' description becomes the text logged. In the bi and web modes that
                            ' text is also appended to final.txt, and Exit For abandons the
                            ' remaining branch passes.
                            If Err.Number = 100 Then
                                filial = "Sem dados"

                            Else
                                filial = Err.Description

                            End If

                            If winc = "sim" Or winc = "web" Then
                                ListBox1.Items.Add(filial)
                                Dim sw21 As New System.IO.StreamWriter(Application.StartupPath & "\" & modulo & "\final.txt", True, System.Text.Encoding.GetEncoding("UTF-8"))
                                sw21.WriteLine(filial)
                                sw21.Close()

                                Dim sw20 As New System.IO.StreamWriter(filename, True, System.Text.Encoding.GetEncoding("UTF-8"))
                                sw20.WriteLine("<br>" & filial)
                                sw20.Close()

                            End If

                            Exit For

                        End Try

                    Next
                    If Not tabela <> "" Then
                        Exit Do
                    End If
                    tabela = ""

                Loop 'conta tabelas

                dcube1.Visible = True

                If ReadIniValue(Application.StartupPath & "\setup.ini", "Default", "grava_ult") = "sim" Then
                    Dim sw14 As New System.IO.StreamWriter(CStr(Path()) & "\" & Trim(modulo) & "\ult.txt", False, System.Text.Encoding.GetEncoding("UTF-8"))
                    sw14.WriteLine(Now)
                    sw14.Close()
                End If

                ' Reached after success and after a caught failure alike, so in these modes
                ' final.txt can hold an error line followed by "ok".
                If winc = "sim" Or winc = "web" Then

                    Dim sw19 As New System.IO.StreamWriter(Application.StartupPath & "\" & modulo & "\final.txt", True, System.Text.Encoding.GetEncoding("UTF-8"))
                    sw19.WriteLine("ok")
                    sw19.Close()

                End If


            Next
        Next

        ' Only the log of the last company processed is opened, since vempresa keeps its last
        ' value after the loops.
        Dim abrelog As New Process
        abrelog.StartInfo.WorkingDirectory = Application.StartupPath & "\log"
        abrelog.StartInfo.FileName = vempresa & ".html"
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            'Mono opens no document through the shell: the desktop's opener (xdg-utils) shows the log
            abrelog.StartInfo.Arguments = abrelog.StartInfo.FileName
            abrelog.StartInfo.FileName = "xdg-open"
        End If
        ' After the viewer is launched, End terminates the process, so nothing after monta_sql in
        ' Form1_Load runs.
        abrelog.Start()

        End
    End Sub


    ''' <summary>
    ''' Turns a connection description into a connection string. Paradox, SQL Server, SQL Native,
    ''' Pervasive and Oracle descriptions are returned unchanged. For the others without a #pass#
    ''' marker, everything from a case-sensitive "DBQ" onward is cut and replaced by
    ''' "password=#pass#;DBQ=", which leaves DBQ empty for the caller to fill. The marker then
    ''' becomes ppass's value in single quotes, so "Driver={X};DBQ=c:\d" gives
    ''' "Driver={X};password=", the quoted value, and ";DBQ=".
    ''' </summary>
    Function pass(ByVal Conexao As Object) As Object


        If vconex = "paradox" Or (InStr(LCase(Conexao), "sql server") > 0 Or vconex = "sqlserver" Or InStr(LCase(Conexao), "sql native") > 0 Or InStr(LCase(Conexao), "pervasive") > 0 Or InStr(LCase(Conexao), "oracle") > 0) Then
            pass = Conexao

        Else

            If InStr(Conexao, "#pass#") = 0 Then
                Dim para2 As Integer = InStr(Conexao, "DBQ")

                If para2 > 0 Then
                    Conexao = Mid(Conexao, 1, para2 - 1) + "password=#pass#;DBQ="
                End If
            End If
            vppass = ppass()

            ' Modules whose name contains this text use their own fixed password instead of
            ' ppass's.
            If (InStr(LCase(modulo), "habil_vendas") > 0) Then
                vppass = "<MODULE_PASSWORD>"

            End If

            pass = Replace(Conexao, "#pass#", "'" & vppass & "'")

        End If


    End Function
    ''' <summary>
    ''' Returns the fixed password text that pass inserts.
    ''' </summary>
    Function ppass() As Object

        ppass = "<DB_PASSWORD>"


    End Function

    ''' <summary>
    ''' Returns -1 (Visual Basic's True) or 0 rather than a Boolean, so it works both in If tests
    ''' and in "= True" comparisons. Dir treats wildcards as patterns, and any exception, such as
    ''' one from a malformed path, counts as not found.
    ''' </summary>
    Public Function FileExists(ByVal filename As String) As Integer

        Try
            If Len(Dir(filename)) = 0 Then
                FileExists = 0
            Else
                FileExists = -1
            End If
        Catch ex As Exception
            FileExists = 0
        End Try

    End Function

    ''' <summary>
    ''' Converts a database value to text; DBNull cannot be converted to String, so the exception
    ''' turns it into Nothing, which concatenates as an empty string.
    ''' </summary>
    Function snull(ByVal txt As Object) As String

        Try
            snull = txt
        Catch ex As Exception
            snull = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Base folder: rede when it is not blank, otherwise the startup path; the partner value tested
    ''' here forces the startup path. For any other partner the result is also stored in propath,
    ''' which xstring substitutes for "propath".
    ''' </summary>
    Function Path() As Object
        If Trim(rede) <> "" Then

            Path = rede

        Else
            Path = Application.StartupPath
        End If
        If parceiro = "PROSOFT" Then
            Path = Application.StartupPath
        End If

        If parceiro <> "PROSOFT" Then
            propath = Path
        End If

    End Function
    ''' <summary>
    ''' Minimal INI reader. Section and key are matched case-insensitively; the section header must
    ''' equal "[section]" exactly, any line containing "[" ends the section, and the key must start
    ''' the line and be followed directly by "=". The value after "=" is returned in its original
    ''' case and untrimmed, and "" is returned when the key or the file is missing. Example:
    ''' "[Default]" followed by "log_zera=SIM" gives "SIM".
    ''' </summary>
    Public Function ReadIniValue(ByVal INIpath As String, ByVal KEY As String, ByVal Variable As String) As String
        Dim TextLine As String
        Dim S1, s2 As String
        Dim FF As Integer
        Dim lookup As Boolean


        FF = FreeFile()
        S1 = ""
        KEY = "[" & LCase(KEY) & "]"
        Variable = LCase(Variable)
        If File.Exists(INIpath) Then

            Dim sr3 As New StreamReader(INIpath, System.Text.Encoding.GetEncoding("UTF-8"))
            ' Loop until the END OF FILE encountered. 
            Do While sr3.Peek <> -1
                'Reads the line
                TextLine = sr3.ReadLine()
                s2 = LCase(TextLine)
                If InStr(s2, "[") <> 0 Then lookup = False

                If s2 = KEY Then lookup = True
                If InStr(s2, "[") = 0 And lookup = True Then
                    If InStr(s2, Variable & "=") = 1 Then
                        S1 = Mid(TextLine, 1 + Len(Variable & "="))

                        sr3.Close()
                        Return S1
                    End If


                End If

            Loop
            sr3.Close()

        End If
        Return S1

    End Function

    ''' <summary>
    ''' Appends a blank line and "base / vsql / vlog" to the current company's log; SQL errors and
    ''' settings-database errors are reported this way.
    ''' </summary>
    Sub grava_log(ByVal base As Object, ByVal vsql As Object, ByVal vlog As Object)

        Dim file As String = Application.StartupPath & "\log\" & vempresa & ".html"

        Dim sw1 As New System.IO.StreamWriter(file, True, System.Text.Encoding.GetEncoding("UTF-8"))
        sw1.WriteLine(" ")

        sw1.WriteLine(base & " / " & vsql & " / " & vlog)
        sw1.Close()

    End Sub

    'Write Value to Given Section and Variable on an INI base
    Public Function WriteIniValue(ByVal INIpath As String, ByVal PutKey As String, ByVal PutVariable As String, ByVal PutValue As String)
        ' The whole file is rewritten. It is read, prefixed with CRLF and suffixed with the
        ' sentinel "[]", so the section search (CRLF, "[key]", CR) can also match the first line
        ' and the search for the section's end always finds a "[". The key is searched as LF plus
        ' "key=" between the section header and that end.
        Dim TextLine As String = Nothing
        Dim file As Integer = FreeFile()
        Dim KEY1 As String = vbCrLf + "[" & LCase(PutKey) & "]" + vbCr
        Dim Length1 As Integer = Len(KEY1)
        Dim key2 As String = vbLf + LCase(PutVariable) & "="
        Dim where As Integer

        Dim posend As Integer
        Dim poskey2 As Integer

        Dim posbefore As String

        SetAttr(INIpath, vbArchive)

        If System.IO.File.Exists(INIpath) Then
            Dim sr4 As StreamReader

            sr4 = New StreamReader(INIpath, System.Text.Encoding.GetEncoding("UTF-8"))

            TextLine = sr4.ReadToEnd()

            TextLine = vbCrLf & TextLine + "[]"
            sr4.Close()

            posbefore = LCase(TextLine)
            where = InStr(posbefore, KEY1)
            If where <> 0 Then
                posend = InStr(where + Length1, posbefore, "[")
                poskey2 = InStr(where, posbefore, key2)

                ' If the key is found inside the section, falta replaces the rest of that line;
                ' otherwise new_value inserts "key=value" right after the header line. A missing
                ' section is appended at the end instead.
                If poskey2 <= posend And poskey2 >= where Then GoTo falta
new_value:
                TextLine = Mid(TextLine, 1, Len(TextLine) - 2)
                TextLine = Mid(TextLine, 1, where + Length1) & PutVariable & "=" & PutValue & vbCrLf & Mid(TextLine, where + Length1 + 1)
                GoTo cont1

falta:
                TextLine = Mid(TextLine, 1, Len(TextLine) - 2)
                Dim wwhere1 As Integer
                ' wwhere1 is the CR ending the key's line; the text from it onward is kept, so
                ' only the old value is replaced.
                wwhere1 = InStr(poskey2, TextLine, Chr(13))
                TextLine = Mid(TextLine, 1, poskey2) & PutVariable & "=" & PutValue & Mid(TextLine, wwhere1)

            Else
                TextLine = Mid(TextLine, 1, Len(TextLine) - 2)
                ' A new section is added after a blank line, with the header written as given (not
                ' lowercased), followed by the entry.
                TextLine = TextLine + vbCrLf + vbCrLf & "[" & PutKey & "]" & vbCrLf & PutVariable & "=" & PutValue

            End If

cont1:


            ' Drops the CR of the CRLF added at the start, collapses runs of three line breaks to
            ' two, then trims characters up to CR (line breaks and other control characters) from
            ' both ends before writing the file in UTF-8.
            TextLine = Mid(TextLine, 2)

            Do While InStr(TextLine, vbCrLf & vbCrLf & vbCrLf)
                TextLine = Replace(TextLine, vbCrLf & vbCrLf & vbCrLf, vbCrLf & vbCrLf)

            Loop

            Do While Microsoft.VisualBasic.Right(TextLine, 1) <= Chr(13)
                TextLine = Mid(TextLine, 1, Len(TextLine) - 1)
            Loop
            Do While Mid(TextLine, 1, 1) <= Chr(13)
                TextLine = Mid(TextLine, 2)
            Loop
            Dim sw3 As New System.IO.StreamWriter(INIpath, False, System.Text.Encoding.GetEncoding("UTF-8"))
            sw3.WriteLine(TextLine)
            sw3.Close()
        End If


    End Function



    ''''''''''''''''''''''''''''''''''''''''''''''''
    '  MANAGE DISCONECTED DATA
    Public Function ExecutaSQLDataTable(ByVal sql As String, ByVal constring As String, Optional ByVal tipo2 As String = "") As DataTable

        ' Runs sql and returns its rows; it returns Nothing for a blank query or on any error,
        ' which is shown and logged. A blank connection string is replaced by xstring's. The
        ' provider is picked by flags: outside web mode from INIRead keys of section moduloN in
        ' "\<company>", in web mode from inireadw keys "<module>_..." in the settings database.
        ' Each DataAdapter.Fill opens and closes its own connection.
        Try

            If Trim(sql) = "" Then
                Exit Function
            End If

            Dim ispest As Boolean = (InStr(LCase(sql), "select") = 0 And Not Mid(Trim(LCase(sql)), 1, 4) = "exec" And Not Mid(Trim(LCase(sql)), 1, 4) = "call")

            If Trim(constring) = "" Then
                constring = xstring()
            End If

            If winc <> "web" Then
                ' And binds tighter than Or, so SqlClient is used only when the sqlclient flag is
                ' "True", tipo2 is "" or "sqlclient", and the connection string contains neither
                ' "driver" nor "provider"; every other case tests the remaining clients in order.
                If Not INIRead("\" & vempresa, moduloN, "sqlclient", "") = "True" Or Not tipo2 = "sqlclient" And Not tipo2 = "" Or InStr(LCase(constring), "driver") > 0 Or InStr(LCase(constring), "provider") > 0 Then

                    ' OLE DB is taken for any string containing "provider", or when the modulo
                    ' section's oledb flag is "True", tipo2 allows it and no "driver" appears.
                    ' MySQL, PostgreSQL, Firebird and Oracle follow, chosen by flag or tipo2, and
                    ' ODBC takes whatever is left; for example "Driver={X};..." with no flags set
                    ' goes to ODBC.
                    If INIRead("", modulo, "oledb", "") = "True" And (tipo2 = "" Or tipo2 = "oledb") And InStr(LCase(constring), "driver") = 0 Or InStr(LCase(constring), "provider") > 0 Then

                        Dim myConnecti As New OleDbConnection(constring)
                        Dim myCmdi As New OleDbCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New OleDbDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei

                    ElseIf INIRead("\" & vempresa, moduloN, "mysqlclient", "") = "True" Or tipo2 = "mysqlclient" Then
                        Dim myConnecti As New MySqlConnection(constring)
                        Dim myCmdi As New MySqlCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New MySqlDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei

                    ElseIf INIRead("\" & vempresa, moduloN, "postgreclient", "") = "True" Or tipo2 = "postgreclient" Then

                        Dim myConnecti As New PgSqlConnection(constring)
                        Dim myCmdi As New PgSqlCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New PgSqlDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei


                    ElseIf INIRead("\" & vempresa, moduloN, "firebirdclient", "") = "True" Or tipo2 = "firebirdclient" Then

                        Dim myConnecti As New FirebirdSql.Data.FirebirdClient.FbConnection(constring)
                        Dim myCmdi As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New FirebirdSql.Data.FirebirdClient.FbDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei


                    ElseIf INIRead("\" & vempresa, moduloN, "oracleclient", "") = "True" Or tipo2 = "oracleclient" Then
                        Dim myConnecti As New System.Data.OracleClient.OracleConnection(constring)
                        Dim myCmdi As New System.Data.OracleClient.OracleCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New System.Data.OracleClient.OracleDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei

                    Else
                        'ODBC aqui
                        Dim myConnecti As New System.Data.Odbc.OdbcConnection(constring)
                        Dim myCmdi As New System.Data.Odbc.OdbcCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New System.Data.Odbc.OdbcDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei
                    End If

                Else
                    'provider sqlclient
                    Dim myConnecti As New SqlConnection(constring)
                    Dim myCmdi As New SqlCommand(sql, myConnecti)
                    ' SqlClient uses a 3000-second command timeout, while the other clients use
                    ' 5000.
                    myCmdi.CommandTimeout = 3000
                    Dim myadpi As New SqlDataAdapter(myCmdi)
                    Dim myTablei As New DataTable
                    myadpi.Fill(myTablei)
                    Return myTablei
                End If
            Else

                ' Same selection as above, with the flags taken from the settings-database keys
                ' <module>_client, _oledb, _mysqlclient, _postgreclient, _firebirdclient and
                ' _oracleclient.
                If Not inireadw("\" & vempresa, moduloN & "_client") = "True" Or Not tipo2 = "sqlclient" And Not tipo2 = "" Or InStr(LCase(constring), "driver") > 0 Or InStr(LCase(constring), "provider") > 0 Then

                    If inireadw("\" & vempresa, moduloN & "_oledb") = "True" And (tipo2 = "" Or tipo2 = "oledb") And InStr(LCase(constring), "driver") = 0 Or InStr(LCase(constring), "provider") > 0 Then

                        Dim myConnecti As New OleDbConnection(constring)
                        Dim myCmdi As New OleDbCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New OleDbDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei

                    ElseIf inireadw("\" & vempresa, moduloN & "_mysqlclient") = "True" Or tipo2 = "mysqlclient" Then
                        Dim myConnecti As New MySqlConnection(constring)
                        Dim myCmdi As New MySqlCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New MySqlDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei

                    ElseIf inireadw("\" & vempresa, moduloN & "_postgreclient") = "True" Or tipo2 = "postgreclient" Then

                        Dim myConnecti As New PgSqlConnection(constring)
                        Dim myCmdi As New PgSqlCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New PgSqlDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei


                    ElseIf inireadw("\" & vempresa, moduloN & "_firebirdclient") = "True" Or tipo2 = "firebirdclient" Then

                        Dim myConnecti As New FirebirdSql.Data.FirebirdClient.FbConnection(constring)
                        Dim myCmdi As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New FirebirdSql.Data.FirebirdClient.FbDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei


                    ElseIf inireadw("\" & vempresa, moduloN & "_oracleclient") = "True" Or tipo2 = "oracleclient" Then
                        Dim myConnecti As New System.Data.OracleClient.OracleConnection(constring)
                        Dim myCmdi As New System.Data.OracleClient.OracleCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New System.Data.OracleClient.OracleDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei

                    Else

                        Dim myConnecti As New System.Data.Odbc.OdbcConnection(constring)
                        Dim myCmdi As New System.Data.Odbc.OdbcCommand(sql, myConnecti)
                        myCmdi.CommandTimeout = 5000
                        Dim myadpi As New System.Data.Odbc.OdbcDataAdapter(myCmdi)
                        Dim myTablei As New DataTable

                        myadpi.Fill(myTablei)
                        Return myTablei
                    End If

                Else
                    'provider sqlclient
                    Dim myConnecti As New SqlConnection(constring)
                    Dim myCmdi As New SqlCommand(sql, myConnecti)
                    myCmdi.CommandTimeout = 3000
                    Dim myadpi As New SqlDataAdapter(myCmdi)
                    Dim myTablei As New DataTable
                    myadpi.Fill(myTablei)
                    Return myTablei
                End If


            End If

        Catch oops As Exception

            MessageBox.Show(Form.ActiveForm, "Erro(2sqldatatable): " & oops.Message)
            ' The full exception text goes to the company log, and the function then ends without
            ' a return value, which gives Nothing.
            grava_log("", sql, oops.ToString)

        End Try

    End Function

    ''' <summary>
    ''' Fallback connection string. Web mode decrypts the settings-database value
    ''' &lt;module&gt;_conexao with DeCifra and logs the company and module. Otherwise it reads
    ''' stringODBC from section modulo, or from config_geral.ini when its [geral] conexgeral is
    ''' "True". The command line, promodulo1, propath, path and #pass1# then adjust the value.
    ''' </summary>
    Function xstring(Optional ByVal promodulo1 As String = "") As String
        Dim para1 As Object
        Dim vcon As String

        If winc = "web" Then

            vcon = DeCifra(inireadw("\" & vempresa, moduloN & "_conexao"))
            Dim filee1 As String = Application.StartupPath & "\log\" & vempresa & ".html"

            Dim swrc As New System.IO.StreamWriter(filee1, True, System.Text.Encoding.GetEncoding("UTF-8"))

            swrc.WriteLine("<br>empresa: " & vempresa & " modulo: " & moduloN)

            swrc.Close()

        Else


            Dim pathcontit As String = Application.StartupPath

            ' The startup folder is passed as the file, so INIRead takes its
            ' GetPrivateProfileString branch and decrypts the value.
            vcon = INIRead(pathcontit, modulo, "stringODBC", "")
            If Trim(INIRead(spathg, "geral", "conexgeral", "")) = "True" Then

                vcon = Trim(INIRead(spathg, "geral", "stringODBC", ""))

            End If



        End If

        para1 = Split(Command(), "/")

        ' A third command segment containing "conexao" overrides the string with its text from the
        ' ninth character onward, that is after "conexao=", so "conexao=Server=s1" gives
        ' "Server=s1". When that differs from the stored value, <modulo>\odbc.txt is rewritten
        ' with the driver prefix shown.
        If UBound(para1) >= 2 Then

            If InStr(LCase(para1(2)), "conexao") > 0 Then

                Dim xvcon As String = Mid(para1(2), 9)

                If Not Trim(vcon) = Trim(xvcon) Then

                    vcon = xvcon

                    'se houve mudanca de conexao teremos de mudar o arquivo de conexao do ODBC...

                    Dim writetext(1) As String
                    writetext(0) = "Driver={MySQL ODBC 5.2 ANSI Driver};" & Trim(xvcon)
                    System.IO.File.WriteAllLines(Application.StartupPath + "\" & modulo + "\odbc.txt", writetext, System.Text.Encoding.Default)

                End If

            End If

        End If

        ' A SELECT in promodulo1 is reduced to the text between "from" and the first "where" (or
        ' "group"), so "select * from vendas where x=1" gives "vendas", which pparceiro then uses
        ' as a folder and file name.
        If InStr(LCase(promodulo1), "select") > 0 Then
            Dim promodulox As String = promodulo1
            Dim stf As Integer = InStr(LCase(promodulo1), "from")
            Dim stw As Integer = InStr(LCase(promodulo1), "where")

            If stw = 0 Then stw = InStr(LCase(promodulo1), "group")
            If stw = 0 Then stw = Len(promodulox)
            promodulo1 = Trim(Mid(promodulo1, stf + 4, stw - stf - 4))

        End If

        ' propath is replaced before path because "propath" contains "path"; in the other order it
        ' would become "pro" followed by the path result. Both replacements are case-sensitive.
        vcon = Replace(vcon, "propath", propath & "\")

        vcon = Replace(vcon, "path", pparceiro(Application.StartupPath, promodulo1))

        ' #pass1# is filled, via acha_pass, from the first command segment containing "pass1".
        If InStr(LCase(vcon), "#pass1#") > 0 Then
            Dim comand1 As Object = Split(Command(), "/")
            vcon = vcon.Replace("#pass1#", acha_pass(comand1))
        End If

        xstring = vcon

    End Function

    ''' <summary>
    ''' For the partner value tested here the database file is
    ''' propath\&lt;name&gt;\&lt;name&gt;.mdb, where name is promodulo1 or else the promodulo field;
    ''' every other partner gets pat back unchanged.
    ''' </summary>
    Function pparceiro(pat As String, Optional ByVal promodulo1 As String = "") As String

        pparceiro = ""

        If parceiro = "PROSOFT" Then

            If Trim(promodulo1) <> "" Then
                pparceiro = propath & "\" & promodulo1 & "\" & promodulo1 & ".mdb"
            Else
                pparceiro = propath & "\" & promodulo & "\" & promodulo & ".mdb"
            End If

        Else
            pparceiro = pat

        End If

    End Function

    ''' <summary>
    ''' Reads a setting from table db of the .mdb settings file in the startup folder, through Jet
    ''' OLE DB with a password. When iniFile contains "\" plus the company name, the row for that
    ''' company is taken, otherwise the row with empresa 'all'; the value is conteudo through
    ''' conteudo9 joined in order. It returns Nothing when the file or the row is missing or an
    ''' error occurs, and errors are logged.
    ''' </summary>
    Function inireadw(ByVal iniFile As String, ByVal searchKey As String) As String

        Dim dbh As String = Application.StartupPath & "/BancoFenraVel.mdb"

        If System.IO.File.Exists(dbh) Then

            Dim pcon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source=" & dbh

            Dim cs As String = ""

            Try
                If InStr(LCase(iniFile), "\" & LCase(vempresa)) > 0 And Not vempresa Is Nothing Then

                    cs = "Select conteudo, conteudo1, conteudo2,conteudo3,conteudo4,conteudo5,conteudo6,conteudo7,conteudo8,conteudo9 from db where empresa=? and campo=?"

                Else

                    cs = "Select conteudo, conteudo1, conteudo2,conteudo3,conteudo4,conteudo5,conteudo6,conteudo7,conteudo8,conteudo9 from db where empresa='all' and campo=?"
                End If

            Catch e As Exception

            End Try

            Dim myconni As New OleDbConnection(pcon)
            Dim myCmd As New OleDbCommand(cs, myconni)
            myCmd.CommandTimeout = 5000
            ' OLE DB parameters are positional, so empresa must be added before campo to match the
            ' order of the ? markers.
            If InStr(cs, "empresa=?") > 0 Then
                myCmd.Parameters.AddWithValue("@empresa", vempresa)
            End If
            myCmd.Parameters.AddWithValue("@campo", If(searchKey, ""))

            Try
                myconni.Open()
                Dim reader As OleDbDataReader = myCmd.ExecuteReader()
                ' Only the first matching row is used.
                If reader.Read Then
                    inireadw = reader(0) & snull(reader(1)) & snull(reader(2)) & snull(reader(3)) & snull(reader(4)) & snull(reader(5)) & snull(reader(6)) & snull(reader(7)) & snull(reader(8)) & snull(reader(9))
                    Return inireadw
                Else

                    Return inireadw
                End If


            Catch err As Exception

                grava_log("Erro ao ler bancoFenraVel: ", err.Message, "")

            Finally
                myconni.Close()


            End Try

        End If

        Return inireadw
    End Function

    ''' <summary>
    ''' Chooses one of three readers by file name. layout.ini and config_ files are parsed from
    ''' cached lines: the wanted section (case-insensitive) is scanned for the key, the value after
    ''' the first "=" is returned trimmed, and reaching the next section returns DefaultValue. Any
    ''' other file goes through GetPrivateProfileString with a 1024-character buffer, and its result
    ''' is passed to decifrar; a count of 0 returns "" rather than DefaultValue.
    ''' </summary>
    Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String, Optional ByVal tp As Boolean = False, Optional ByVal utf As Boolean = False) As String

        If InStr(LCase(INIPath), "layout.ini") > 0 Then
            Dim secao As String
            Dim entrado As Boolean
            ' layout.ini is reloaded only when nothing is cached or another path is requested; a
            ' missing file returns DefaultValue.
            If (Not LCase(INIPath) = LCase(slines) Or lines Is Nothing) And File.Exists(INIPath) = True Then
                lines = System.IO.File.ReadAllLines(INIPath, System.Text.Encoding.Default)
                slines = INIPath
            ElseIf Not File.Exists(INIPath) Then
                Return DefaultValue
            End If

            ' An empty layout.ini falls through to GetPrivateProfileString below.
            If Not lines.Length <= 0 Then
                secao = ""
                entrado = False
                For wcount = 0 To lines.Length - 1
                    Dim k As String = lines(wcount)
                    If Not Trim(k) = "" Then
                        If Mid(k, 1, 1) = "[" Then
                            If entrado = True Then
                                Return DefaultValue
                            End If
                            Dim h As Integer = InStr(k, "]")
                            ' The section name is the trimmed text between "[" and the first "]".
                            secao = Trim(Mid(k, 2, h - 2))

                            Dim fccd As Integer = InStr(LCase(secao), "_")

                            If Trim(LCase(secao)) = Trim(LCase(SectionName)) Then
                                entrado = True
                            End If

                        ElseIf entrado = True Then
                            ' Only the first "=" splits key from value, so values may themselves
                            ' contain "=".
                            Dim cpos As Integer = InStr(LCase(k), "=")
                            If (cpos > 0) Then
                                If Trim(Mid(LCase(k), 1, cpos - 1)) = Trim(LCase(KeyName)) Then
                                    ' tp asks for the value to be decrypted.
                                    If tp = True Then
                                        Return decifrar(Trim(Mid(k, cpos + 1)))
                                    End If
                                    Return Trim(Mid(k, cpos + 1))

                                End If

                            End If
                        End If
                    End If
                Next

                Return DefaultValue


            End If

            Dim res1 As String
            res1 = Space(1024)

            Dim Cnt As Integer
            Cnt = GetPrivateProfileString(SectionName, KeyName, DefaultValue, res1, res1.Length, INIPath)

            If Cnt > 0 Then

                INIRead = res1.Substring(0, Cnt)
            Else
                INIRead = ""

            End If
        ElseIf InStr(LCase(INIPath), "config_") > 0 Then
            Dim secao As String
            Dim entrado As Boolean

            ' The cache is reloaded when nothing is cached or a different existing file is
            ' requested, and always when utf is set, which reads the file as UTF-8 instead of the
            ' system default encoding.
            If (clines Is Nothing Or Not cclines = INIPath) And System.IO.File.Exists(INIPath) = True Or utf = True Then


                If utf = False Then
                    clines = System.IO.File.ReadAllLines(INIPath, System.Text.Encoding.Default)
                    cclines = INIPath
                Else
                    clines = System.IO.File.ReadAllLines(INIPath, System.Text.Encoding.UTF8)
                    cclines = INIPath
                End If

            End If

            If Not clines Is Nothing Then

                If Not clines.Length <= 0 Then
                    secao = ""
                    entrado = False
                    For wcount = 0 To clines.Length - 1
                        Dim k As String = clines(wcount)
                        If Not Trim(k) = "" Then
                            If Mid(k, 1, 1) = "[" Then
                                If entrado = True Then
                                    Return DefaultValue
                                End If
                                Dim h As Integer = InStr(k, "]")
                                secao = Trim(Mid(k, 2, h - 2))

                                Dim fccd As Integer = InStr(LCase(secao), "_")

                                If Trim(LCase(secao)) = Trim(LCase(SectionName)) Then
                                    entrado = True
                                End If

                            ElseIf entrado = True Then
                                Dim cpos As Integer = InStr(LCase(k), "=")
                                If (cpos > 0) Then
                                    If Trim(Mid(LCase(k), 1, cpos - 1)) = Trim(LCase(KeyName)) Then
                                        ' After a UTF-8 read the cache is dropped, so the next
                                        ' call reloads the file with its own encoding.
                                        If utf = True Then
                                            clines = Nothing
                                        End If
                                        ' Keys containing stringodbc are always decrypted, and an
                                        ' empty value returns DefaultValue.
                                        If tp = True Or InStr(LCase(KeyName), "stringodbc") > 0 Then
                                            Return decifrar(Trim(Mid(k, cpos + 1)))
                                        End If
                                        If Trim(Mid(k, cpos + 1)) = "" Then
                                            Return DefaultValue
                                        End If

                                        Return Trim(Mid(k, cpos + 1))

                                    End If

                                End If
                            End If
                        End If
                    Next

                    Return DefaultValue


                End If
                ' An empty config_ file falls back to GetPrivateProfileString, and so does a
                ' missing one in the Else branch below.
                Dim res1 As String
                res1 = Space(1024)

                Dim Cnt As Integer
                Cnt = GetPrivateProfileString(SectionName, KeyName, DefaultValue, res1, res1.Length, INIPath)

                If Cnt > 0 Then

                    INIRead = res1.Substring(0, Cnt)
                    INIRead = decifrar(INIRead)

                Else
                    INIRead = ""
                End If


            Else

                Dim res1 As String
                res1 = Space(1024)

                Dim Cnt As Integer
                Cnt = GetPrivateProfileString(SectionName, KeyName, DefaultValue, res1, res1.Length, INIPath)

                If Cnt > 0 Then

                    INIRead = res1.Substring(0, Cnt)
                    INIRead = decifrar(INIRead)

                Else
                    INIRead = ""
                End If

            End If

        Else



            ' Any other file: a non-empty result is always passed through decifrar.
            Dim res As String
            res = Space(1024)

            Dim Cnt As Integer
            Cnt = GetPrivateProfileString(SectionName, KeyName, DefaultValue, res, res.Length, INIPath)

            If Cnt > 0 Then

                INIRead = res.Substring(0, Cnt)
                INIRead = decifrar(INIRead)

            Else
                INIRead = ""

            End If

            Exit Function
        End If


    End Function

    ''' <summary>
    ''' Decrypts through ClsCrypto, passing False as the second argument; if that call throws, the
    ''' text comes back unchanged.
    ''' </summary>
    Function decifrar(ByVal txt As String) As String
        Try
            Dim des = New ClsCrypto

            decifrar = des.clsCrypto(txt, False)

        Catch ex As Exception
            decifrar = txt
        End Try

    End Function

    ''' <summary>
    ''' Returns the text from the seventh character of the first segment containing "pass1" (in any
    ''' case), that is after "pass1=", so "pass1=abc" gives "abc"; it returns "" when no segment
    ''' matches.
    ''' </summary>
    Function acha_pass(ByVal x() As String) As String
        acha_pass = ""
        For i = 0 To UBound(x)

            If InStr(LCase(x(i)), "pass1") > 0 Then
                acha_pass = Mid(x(i), 7)
                Exit For
            End If

        Next

    End Function

    ''' <summary>
    ''' Decodes Base64, decrypts with TripleDES in ECB mode using the MD5 digest of myKey as the
    ''' key, and reads the bytes as ASCII. If that fails, the fallback key below is tried the same
    ''' way; if both fail, the input is returned unchanged, so text that is not valid Base64 comes
    ''' back as it was.
    ''' </summary>
    Private Function DeCifra(ByVal texto As String) As String
        Dim retorno As String
        retorno = texto

        Try
            des.Key = hashmd5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(myKey))
            des.Mode = CipherMode.ECB

            Dim decrypted As Byte()
            Dim decryptor As ICryptoTransform = des.CreateDecryptor()
            decrypted = Convert.FromBase64String(texto)

            '----------------- Cria o texto decifrado --------------------------
            retorno = ASCIIEncoding.ASCII.GetString( _
                                decryptor.TransformFinalBlock _
                                (decrypted, 0, decrypted.Length))

            '-----------------------------------------------------------------
        Catch ex As Exception
            Try
                Dim decrypted As Byte()
                Dim decryptor As ICryptoTransform

                '------- Chave de criptografia padrão ---------
                Dim key As String = "<DEFAULT_KEY>"

                des.Key = hashmd5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(key))
                des.Mode = CipherMode.ECB

                decryptor = des.CreateDecryptor()
                decrypted = Convert.FromBase64String(texto)

                '----------------- Cria o texto decifrado --------------------------
                retorno = ASCIIEncoding.ASCII.GetString( _
                                    decryptor.TransformFinalBlock _
                                    (decrypted, 0, decrypted.Length))

                '-----------------------------------------------------------------
            Catch ex1 As Exception

            End Try
        End Try

        Return retorno
    End Function

End Class
