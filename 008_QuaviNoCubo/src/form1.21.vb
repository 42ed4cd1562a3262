' Builds or refreshes the analysis cube shown in the current tab and loads it into the tab's cube
' control. An optional permission query from the project INI can stop the run first. The query
' text and connection are then resolved from the tab's INI section, from memo files or from a
' named datasource. With the tab's "volumes" key set to "True", the query is written to sql.txt
' and criadata.exe builds the .cub file, with the outcome read from final.txt. Otherwise the query
' runs here, its rows open the cube, the .cub file is backed up and saved, and configured scenario
' files are opened. Everything depends on shared form state such as vgauge, vpath, spath, projeto,
' tabp and caminhocubo.
Imports System.IO
Imports System.Text
Imports System.Threading
Imports DevExpress.Utils

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When n is 1 and the external-builder path runs, the whole application ends after the build;
    ''' any other value returns normally.
    ''' </summary>
    Public Sub cria_cubo(Optional ByVal n As Integer = 0)

        Dim Crendo As Boolean = False
        ' The dialog is created here but only closed later: on the permission exit, on the
        ' empty-data exit and at the end.
        Dim wait As New WaitDialogForm(acha_idioma("Processando Informações..", Nothing, 0), acha_idioma("Aguarde", Nothing, 0))
        ' An empty perm_query in the project section turns the permission check off.
        Dim pqueryparc = INI.INIRead(spath, projeto, "perm_query", "", False, False)
        ' This connection type holds unless a datasource is configured, in which case it is
        ' replaced below.
        Dim tipoconc = acha_tipoc(Trim(INI.INIRead(vpath, vgauge, "tipoconex", "", False, False)))

        ' The lookup is by control name, so it gives Nothing while the tab has no embedded cube
        ' form yet.
        Dim forminter As Form_ccubex = tabp.Controls("form_ccubex")

        ' From here on every INI read under vgauge uses the cube control's name as the
        ' section. A tab without its cube form keeps vgauge; the form is made below.
        If forminter IsNot Nothing Then
            forminter.dcube1n(forminter)
            vgauge = forminter.dcube1n(forminter).Name
        End If

        ' Permission check: only the first column of the first row is compared, trimmed, with
        ' perm_result, and equality means the cube must not be rebuilt.
        If Trim(pqueryparc) <> "" Then
            Dim conn = oconexao("", "", tipoconc, "")
            Dim comando = ocommand(pqueryparc, conn, "", "", tipoconc, "")
            ' A very large timeout in seconds, so a slow permission query is not cut off.
            comando.CommandTimeout = 99999999
            conn.Open()
            Dim rstp = odatareader(comando, tipoconc)
            comando.CommandTimeout = 99999999
            If rstp.read Then
                Dim valp As String = rstp(0)
                ' On a match with a non-empty perm_msg, that message is shown and the method
                ' returns; with an empty message it jumps to the Salta label, so nothing is
                ' rebuilt either way.
                If Trim(rstp(0)) = Trim(INI.INIRead(spath, projeto, "perm_result", "", False, False)) Then
                    wait.Close()

                    Dim sms As String = Trim(INI.INIRead(spath, projeto, "perm_msg", "", False, False))

                    If Trim(sms) <> "" Then
                        MessageBox.Show(Form.ActiveForm, sms)
                        Exit Sub
                    End If
                    GoTo Salta
                End If
                conn.close()
            End If

        End If
        'query de permissao para alterar cubo

        Dim cuboname As String = repq(INI.INIRead(vpath, vgauge, "nomeinterno", "", False, False))

        ' The per-cube folder holds sql.txt, odbc.txt, final.txt and the .cub files; it is created
        ' up front because both build paths write into it.
        If Directory.Exists(caminhocubo + "\" + cuboname) = False Then
            Directory.CreateDirectory(caminhocubo + "\" + cuboname)
        End If


        ' Set to True once a cube file is known to have been produced.
        Dim criado As Boolean = False

        ' The "value" key is either the SQL itself or a marker containing "_memo" that points to a
        ' memo file.
        Dim query As String = repc(repq(INI.INIRead(vpath, vgauge, "value", "", False, False)), "")
        ' Folder name of the tab's INI files, from the 1-based tab index: a selected index of 2
        ' gives "Tabpage3".
        Dim nabatual As String = "Tabpage" + Trim(CStr(TabControl1.SelectedTabPageIndex + 1))


        Try
            ' A positive number from acha_tabn overrides the index-based name; a failed conversion
            ' is swallowed and keeps the index-based name.
            Dim nabatual1 As Integer = Trim(acha_tabn(tabp.Text))
            If nabatual1 > 0 Then
                nabatual = "Tabpage" + Trim(CStr(nabatual1))
            End If

        Catch ex As Exception

        End Try


        ' The "_memo" test is case-insensitive and matches anywhere in the query text.
        If InStr(LCase(query), "_memo") > 0 Then  'procura query no memo
            Dim arquivomemo As String = ""
            ' For pasta "bi", tab "Tabpage3" and vgauge "cubo1", this reads
            ' pastaprojeto\bi\ini\Tabpage3\cubo1.memo.
            arquivomemo = pastaprojeto + "\" + pasta + "\ini\" & IIf(Trim(nabatual) = "", nabatual, nabatual) & "\" & vgauge & ".memo"


            If System.IO.File.Exists(arquivomemo) Then 'ver se é cubo modelo e se existe ini com tabelas que ele pegar
                Dim sr = New StreamReader(arquivomemo)
                query = ""
                Do While sr.Peek() <> -1
                    ' Each line gets a leading space so words on adjacent lines do not merge:
                    ' "select a" and "from t" become " select a from t".
                    query = query + " " + sr.ReadLine()
                Loop
                sr.Close()
            Else
                ' With no memo file, the whole table named after the project is used.
                query = "Select * from " + projeto
            End If
        End If

        Dim conexao As String = ""
        Dim nomeconexao As String = ""

        Dim fonte As String = INI.INIRead(vpath, vgauge, "datasource", "", False, False)

        Dim fonte2 As String = INI.INIRead(vpath, vgauge, "datasource2", "", False, False)

        If Trim(fonte) <> "" Then 'preenche cubo com outro datasource

            Dim conexvinc = decifrar(INI.INIRead(spath, projeto, fonte + "_vinculacao", String.Empty, False, False))

            Dim conexatual As String = acha_conexao()

            ' Switches to datasource2 only when the first datasource has a linked connection, that
            ' link differs from the current connection and datasource2 is configured.
            If Trim(conexvinc) <> "" And Trim(conexvinc) <> Trim(conexatual) And Trim(fonte2) <> "" Then
                fonte = fonte2

                conexvinc = decifrar(INI.INIRead(spath, projeto, fonte2 + "_vinculacao", String.Empty, False, False))

            End If



            ' Memo lookup order: the datasources folder, then the project folder, then the tab's
            ' INI folder. A later path is tried only if the earlier file is missing.
            Dim arquivomemo As String = pastaprojeto + "\datasources\" + fonte + ".memo"

            If System.IO.File.Exists(arquivomemo) = False Then
                arquivomemo = pastaprojeto + "\" + pasta + "\" + fonte + ".memo"

            End If

            If System.IO.File.Exists(arquivomemo) = False Then
                arquivomemo = pastaprojeto + "\" + pasta + "\ini\" + nabatual + "\" + fonte + ".memo"

            End If

            ' Cleared so the datasource's query fully replaces the one taken from "value".
            query = ""

            If System.IO.File.Exists(arquivomemo) Then 'ver se é cubo modelo e se existe ini com tabelas que ele pegar
                Dim sr = New StreamReader(arquivomemo)
                Do While sr.Peek() <> -1
                    query = query + " " + sr.ReadLine()
                Loop
                sr.Close()
            Else
                ' When none of the three memo files exists, a select on the module table is used
                ' and logged.
                query = "Select * from " + modulo
                grava_log("query cubo flag1", query, "", "")
            End If
            query = repc(repq(query), "")


            ' Line breaks are stripped so the query is a single trimmed line.
            query = Trim(Replace(Replace(query, vbLf, ""), vbCr, ""))

            ' The datasource names a connection, whose section holds the encrypted connection
            ' string and type.
            nomeconexao = decifrar(INI.INIRead(spath, projeto, fonte + "_nomeconexao", String.Empty, False, False))

            conexao = decifrar(INI.INIRead(spath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
            tipoconc = decifrar(INI.INIRead(spath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
            ' "propath" must be replaced before "path"; in the opposite order the "path" inside
            ' "propath" would be substituted first, leaving "pro" plus the partner path.
            conexao = Replace(conexao, "propath", propath)
            conexao = Replace(conexao, "path", pparceiro(pastaprojeto, ""))

            'sobrepoe para quem usa validacao
            If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then

                ' With geral/conexgeral set to "True", the connection comes from the spathg file
                ' instead, and no path tokens are substituted in it.
                conexao = decifrar(INI.INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                tipoconc = decifrar(INI.INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))

            End If


            tipoconc = acha_tipoc(tipoconc)

            ' An empty connection string falls back to the default connstring().
            conexao = IIf(Trim(conexao) = "", connstring(), conexao)

        End If


        If Trim(INI.INIRead(vpath, vgauge, "volumes", "", False, False)) = "True" Then


            ' External-builder path: the query is handed to criadata.exe through sql.txt in
            ' ISO-8859-1.
            If query <> "" Then 'cria a query no cubo
                ' New String(1) makes two elements, so the file gets the query line followed by an
                ' empty line.
                Dim Lines2 As String() = New String(1) {}
                Lines2(0) = repc(repq(query), "")

                File.WriteAllLines(caminhocubo + "\" + cuboname + "\" + "sql.txt", Lines2, Encoding.GetEncoding("ISO-8859-1"))

            End If


            ' An odbc.txt is required, either in the cube folder or in the project folder; without
            ' either, only the "Defina conexão ODBC" message is shown.
            If File.Exists(caminhocubo + "\" + cuboname + "\" + "odbc.txt") = True Or File.Exists(pastaprojeto + "\" + projeto + "\" + "odbc.txt") = True Then

                Dim Lines As String() = New String(1) {}
                Lines(0) = ""
                ' final.txt is reset to an empty line before the build, so a status left by an
                ' earlier run cannot be read as this run's result.
                File.WriteAllLines(caminhocubo + "\" + cuboname + "\" + "final.txt", Lines, Encoding.GetEncoding("ISO-8859-1"))

                Dim odbc As Object()

                ' The cube folder's odbc.txt takes precedence; only its first line is used, as the
                ' DSN argument.
                If File.Exists(caminhocubo + "\" + cuboname + "\" + "odbc.txt") = True Then
                    odbc = File.ReadAllLines(caminhocubo + "\" + cuboname + "\" + "odbc.txt", Encoding.GetEncoding("ISO-8859-1"))
                Else
                    odbc = File.ReadAllLines(pastaprojeto + "\" + projeto + "\" + "odbc.txt", Encoding.GetEncoding("ISO-8859-1"))
                End If

                Dim myProcess As New Process()

                myProcess.StartInfo.WorkingDirectory = Application.StartupPath


                myProcess.StartInfo.FileName = "criadata.exe"

                ' The old backup is deleted first because File.Move fails when the destination
                ' exists; File.Delete on a missing file does not throw.
                If File.Exists(caminhocubo + "\" + cuboname + "\" + cuboname + ".cub") Then
                    File.Delete(caminhocubo + "\" + cuboname + "\" + cuboname + "_old.cub")
                    File.Move(caminhocubo + "\" + cuboname + "\" + cuboname + ".cub", caminhocubo + "\" + cuboname + "\" + cuboname + "_old.cub")


                End If

                Dim cubo_onde As String = caminhocubo + "\" + cuboname + "\" + cuboname + ".cub"


                ' Timestamp of the previous cube. If no _old.cub exists, GetLastWriteTime returns
                ' a fixed default time instead of throwing, so the comparison below still works.
                Dim datacubo1 As String = File.GetLastWriteTime(caminhocubo + "\" + cuboname + "\" + cuboname + "_old.cub")
                ' Slash-separated arguments. For cube "vendas", DSN "D1" and cube root "C:\c"
                ' this gives /alj/alj/criadatacubo/vendas/vendas/D1/C:\c\vendas\//sim.
                ' The folder goes with backslashes ("/" splits the arguments), doubled since Mono reads
                ' one as an escape in the argument string.
                Dim arguments As String = "/alj/alj/criadatacubo/" + cuboname + "/" + cuboname + "/" & odbc(0) & "/" & Replace(Replace(caminhocubo & "\" & cuboname & "\", "/", "\"), "\", "\\") & "//sim"

                myProcess.StartInfo.Arguments = arguments
                myProcess.Start()
                ' Under Mono the started builder is named after mono, not "criadata": wait for it first.
                myProcess.WaitForExit()
                ' Polls every 5 seconds until no process named "criadata" remains, which also
                ' waits on any other running instance with that name.
                Dim vpro2() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName("criadata")

                While vpro2.Length > 0


                    Thread.Sleep(5000)

                    vpro2 = System.Diagnostics.Process.GetProcessesByName("criadata")

                End While


                ' The builder's status is read from the first line of final.txt.
                Dim olines As Object = File.ReadAllLines(caminhocubo + "\" + cuboname + "\" + "final.txt", Encoding.GetEncoding("ISO-8859-1"))

                If UBound(olines) >= 0 Then
                    ' Success is either an "ok" status or the presence of a .cub file.
                    If Trim(olines(0)) = "ok" Or File.Exists(caminhocubo + "\" + cuboname + "\" + cuboname + ".cub") Then
                        criado = True

                    End If

                End If

                'verifica a data do cubo para ver se atualizou

                Dim datacubo2 As String = ""

                If File.Exists(cubo_onde) Then
                    datacubo2 = File.GetLastWriteTime(cubo_onde)
                End If

                ' The build counts as failed when there is no .cub file, or when its write time
                ' equals the old cube's. The status line is then shown as the error, if it is not
                ' empty.
                If File.Exists(cubo_onde) = False Or Trim(datacubo1) = Trim(datacubo2) Then
                    If Trim(olines(0)) <> "" Then
                        MessageBox.Show(Form.ActiveForm, acha_idioma("Erro ao atualizar: ", Nothing, 0) & olines(0))
                    End If

                Else


                    ' The cube is deactivated before the data source type changes and the file
                    ' loads, then reactivated and shown.
                    If forminter IsNot Nothing Then


                        forminter.Label1.Text = acha_idioma("Cubo atualizado em: ", Nothing, 0) + datacubo2

                        forminter.dcube1n(forminter).Active = False
                        forminter.dcube1n(forminter).Cube.DataSourceType = CCubeX4.TxCCubeDSType.xcdt_MicroCube
                        forminter.dcube1n(forminter).Enabled = True
                        forminter.dcube1n(forminter).Cube.Load(cubo_onde)
                        forminter.dcube1n(forminter).Active = True
                        forminter.dcube1n(forminter).Visible = True

                        afteropen()

                    End If


                End If


                ' End terminates the whole application, not just this method.
                If n = 1 Then
                    End
                End If


            Else

                ' With no odbc.txt, no build is attempted and the existing .cub is left untouched.
                MessageBox.Show(Form.ActiveForm, acha_idioma("Defina conexão ODBC", Nothing, 0))

            End If

            ' Logged whether or not the builder actually ran.
            grava_log("cubo", acha_idioma("terminou criadata", Nothing, 0), "", "")

        Else


            ' In-process path. If the tab has no cube form, one is created borderless, docked to
            ' fill the tab and embedded in it.
            If forminter Is Nothing Then

                Dim forminter2 As New Form_ccubex
                forminter2.TopLevel = False
                forminter2.Visible = True

                forminter2.FormBorderStyle = FormBorderStyle.None
                forminter2.Dock = DockStyle.Fill
                tabp.Controls.Add(forminter2)


                ' The cube control takes vgauge as its name, so later INI reads keyed by the
                ' control name hit the same section.
                forminter2.dcube1n(forminter2).Name = vgauge

                ' The new form is fetched back by the same control name used at the top of the
                ' method.
                forminter = tabp.Controls("form_ccubex")
            End If

            ' Unlike the first memo load, this one opens the file without checking that it exists.
            If InStr(LCase(query), "_memo") > 0 Then  'procura query no memo
                Dim arquivomemo1 As String = ""
                arquivomemo1 = pastaprojeto + "\" + pasta + "\ini\" & IIf(Trim(nabatual) = "", nabatual, nabatual) & "\" & vgauge & ".memo"
                Dim sr1 = New StreamReader(arquivomemo1)
                query = ""
                Do While sr1.Peek() <> -1
                    query = query + " " + sr1.ReadLine()
                Loop
                sr1.Close()

            End If

            Dim wait4 As New WaitDialogForm(Acha_Idioma(Acha_Idioma("Atualizando CUBO.", Nothing, 0), Nothing, 0), Acha_Idioma(Acha_Idioma("Aguarde", Nothing, 0), Nothing, 0))

            wait4.Show()


            If query <> "" Then

                ' The query is passed to monta_sql_ccubex together with the cube control before
                ' the cube is reopened.
                monta_sql_ccubex(repc(repq(query), ""), "", forminter.dcube1n(forminter))

            End If

            ' The cube must be inactive before it is reopened with new data.
            forminter.dcube1n(forminter).Cube.Active = False

            Dim rst2 As New ADODB.Recordset

            ' Client-side cursor, forward-only.
            rst2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rst2.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly


            ' Any connection chosen earlier is dropped here. The tab's own conexao key is read
            ' again, and the datasource block below may replace it once more.
            conexao = Trim(INI.INIRead(vpath, vgauge, "conexao"))

            conexao = Replace(conexao, "propath", propath)


            ' Falls back to the default connection string when the key is empty.
            If conexao = "" Then

                conexao = connstring()

            End If


            fonte = INI.INIRead(vpath, vgauge, "datasource", "", False, False)
            fonte2 = INI.INIRead(vpath, vgauge, "datasource2", "", False, False)

            ' The datasource resolution from the first block is repeated. Here a missing memo file
            ' leaves the query empty instead of using a default select.
            If Trim(fonte) <> "" Then 'preenche cubo com outro datasource


                Dim conexvinc = decifrar(INI.INIRead(spath, projeto, fonte + "_vinculacao", String.Empty, False, False))

                Dim conexatual As String = acha_conexao()

                If Trim(conexvinc) <> "" And Trim(conexvinc) <> Trim(conexatual) And Trim(fonte2) <> "" Then
                    fonte = fonte2

                    conexvinc = decifrar(INI.INIRead(spath, projeto, fonte2 + "_vinculacao", String.Empty, False, False))

                End If

                Dim arquivomemo As String = pastaprojeto + "\datasources\" + fonte + ".memo"

                If System.IO.File.Exists(arquivomemo) = False Then
                    arquivomemo = pastaprojeto + "\" + pasta + "\" + fonte + ".memo"

                End If

                If System.IO.File.Exists(arquivomemo) = False Then
                    arquivomemo = pastaprojeto + "\" + pasta + "\ini\" + nabatual + "\" + fonte + ".memo"

                End If

                query = ""

                If System.IO.File.Exists(arquivomemo) Then 'ver se é cubo modelo e se existe ini com tabelas que ele pegar
                    Dim sr = New StreamReader(arquivomemo)
                    Do While sr.Peek() <> -1
                        query = query + " " + sr.ReadLine()
                    Loop
                    sr.Close()
                End If

                nomeconexao = decifrar(INI.INIRead(spath, projeto, fonte + "_nomeconexao", String.Empty, False, False))

                conexao = decifrar(INI.INIRead(spath, nomeconexao, "nome_stringODBC", String.Empty, False, False))

                tipoconc = decifrar(INI.INIRead(spath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))

                conexao = Replace(conexao, "propath", propath)
                conexao = Replace(conexao, "path", pparceiro(pastaprojeto, ""))

                If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then

                    conexao = decifrar(INI.INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty, False, False))

                    tipoconc = decifrar(INI.INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))

                End If

                tipoconc = acha_tipoc(tipoconc)

                conexao = IIf(Trim(conexao) = "", connstring(), conexao)

                query = repc(repq(query), "")

                query = Trim(Replace(Replace(query, vbLf, ""), vbCr, ""))

            End If


            Try

                Dim cli_cn As New ADODB.Connection

                grava_log("BI cubo INICIO da criação", "", "", "")
                grava_log("BI cubo query: ", repc(repq(query), ""), "", "")

                ' An empty result shows a notice and returns before the cube is opened, so the
                ' saved .cub file is never overwritten with an empty cube.
                Dim dts As Data.DataTable = ExecutaSQLDataTable(repc(repq(query), ""), conexao, tipoconc)
                If dts.Rows.Count = 0 Then
                    MessageBox.Show(acha_idioma("Atenção, cubo sem dados!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    wait4.Hide()
                    wait.Close()
                    Exit Sub
                End If
                ' The DataTable is converted into an ADO recordset because the cube is opened from
                ' a recordset.
                rst2 = ConvertToRecordset(dts)

                grava_log("BI cubo FINAL da criação", "", "", "")


                forminter.dcube1n(forminter).Cube.PreGrouping = False
                ' Pre-grouping is switched off before the cube is opened from the recordset.
                forminter.dcube1n(forminter).Cube.Open(rst2, True)


                'faz backup do cubo e salva o novo

                forminter.dcube1n(forminter).Enabled = True
                forminter.dcube1n(forminter).Active = True
                forminter.dcube1n(forminter).Visible = True

                ' Once the cube has been opened from it, the recordset is closed and detached from
                ' any connection.
                rst2.Close()
                rst2.ActiveConnection = Nothing

                Dim sname As String = caminhocubo + "\" + cuboname + "\" + cuboname + ".cub"

                Dim arquivo As String


                If File.Exists(sname) = True Then
                    ' The current time text has "/", ":" and spaces turned into "_", so
                    ' "dd/mm/yyyy hh:mm:ss" becomes "dd_mm_yyyy_hh_mm_ss". The backup name is then
                    ' cubo_dd_mm_yyyy_hh_mm_ss.cub.
                    Dim now2 As String = Replace(Replace(Replace(Now, "/", "_"), ":", "_"), " ", "_")

                    File.Copy(sname, Replace(sname, ".cub", "") + "_" + now2 + ".cub")
                End If

                ' Saving overwrites the current .cub; the timestamped copy made above keeps the
                ' previous one.
                forminter.dcube1n(forminter).Cube.Save(sname)
                grava_log(acha_idioma("Cubo criado em: ", Nothing, 0), sname, "", "")
                criado = True
                If File.Exists(sname) = True Then

                    Try
                        Dim datacubo2 As String = File.GetLastWriteTime(sname)
                        forminter.Label1.Text = acha_idioma("Cubo atualizado em: ", Nothing, 0) + datacubo2
                    Catch ex As Exception
                    End Try


                End If


                ' Up to four scenario files (cen_abrir to cen_abrir4) are opened after the build.
                ' The tab's cenario slot is cleared first, then set to each file as it is opened.
                arquivo = repq(INI.INIRead(vpath, vgauge, "cen_abrir", "", False, False))
                ' When the command line contains "criacubo", the cube is only built and saved, and
                ' no scenarios are opened.
                cenario(tabpp(), tabpi()) = ""
                'abre o cubo
                If InStr(commandline, "criacubo") = 0 Then



                    If Trim(arquivo) <> "" Then
                        cenario(tabpp(), tabpi()) = arquivo


                        ' The first scenario opens in the current view. Each further one gets a
                        ' new tab from novaaba first.
                        Form_ccubex.abre(Nothing, arquivo)
                    End If

                    arquivo = repq(INI.INIRead(vpath, vgauge, "cen_abrir2", "", False, False))

                    If Trim(arquivo) <> "" Then
                        Form_ccubex.novaaba()
                        cenario(tabpp(), tabpi()) = arquivo

                        Form_ccubex.abre(forminter, arquivo)
                    End If

                    arquivo = repq(INI.INIRead(vpath, vgauge, "cen_abrir3", "", False, False))

                    If Trim(arquivo) <> "" Then
                        Form_ccubex.novaaba()
                        cenario(tabpp(), tabpi()) = arquivo


                        Form_ccubex.abre(forminter, arquivo)
                    End If

                    arquivo = repq(INI.INIRead(vpath, vgauge, "cen_abrir4", "", False, False))

                    If Trim(arquivo) <> "" Then
                        Form_ccubex.novaaba()
                        cenario(tabpp(), tabpi()) = arquivo


                        Form_ccubex.abre(forminter, arquivo)
                    End If

                    afteropen()

                End If

                Try

                    ' cli_cn is closed only when the connection string contains neither "driver"
                    ' nor "provider", and any error while closing is ignored.
                    If InStr(LCase(conexao), "driver") = 0 And InStr(LCase(conexao), "provider") = 0 Then
                        cli_cn.Close()
                    End If
                Catch ex As Exception

                End Try
            Catch ex As Exception
                ' Errors from the query, the conversion, opening or saving the cube, and opening
                ' scenarios all land here. The full exception text is shown and its message is
                ' logged.
                If modo = "desenv" Then
                    MessageBox.Show(Form.ActiveForm, acha_idioma("Ocorreu um erro na criação do cubo. Verifique a conexão ao banco, ou sua query, ou formato dos campos aceitos (string e numeric)." + vbCr + "Erro tecnico: " + ex.ToString, Nothing, 0))
                Else
                    MessageBox.Show(Form.ActiveForm, acha_idioma("Ocorreu um erro na criação do cubo. Verifique a conexão ao banco, ou sua query, ou formato dos campos aceitos (string e numeric)." + vbCr + "Erro tecnico: " + ex.ToString, Nothing, 0))

                End If


                grava_log(acha_idioma("Erro ao criar cubo: ", Nothing, 0), ex.Message, "", "")


            End Try
            ' The progress dialog is hidden after both success and error.
            wait4.Hide()

        End If

        ' Reloads the saved cube into the tab's control from the path built with that control's
        ' nomeinterno, when both flags are set.
        If criado = True And Crendo = True Then

            Dim forminter2 As New Form_ccubex

            forminter2 = tabp.Controls("form_ccubex")

            Dim cuboname2 As String = INI.INIRead(vpath, forminter2.dcube1n(forminter2).Name, "nomeinterno", "", False, False)


            Dim cubo_onde As String = caminhocubo + "\" + cuboname2 + "\" + cuboname2 + ".cub"


            If File.Exists(cubo_onde) Then
                forminter2.dcube1n(forminter2).Cube.DataSourceType = CCubeX4.TxCCubeDSType.xcdt_MicroCube
                forminter2.dcube1n(forminter2).Enabled = True
                forminter2.dcube1n(forminter2).Cube.Load(cubo_onde)
                forminter2.dcube1n(forminter2).Active = True
                afteropen()
            End If

        End If


        ' The Salta label below is where the permission check jumps to, past this Close.
        wait.Close()
Salta:

    End Sub


End Class
