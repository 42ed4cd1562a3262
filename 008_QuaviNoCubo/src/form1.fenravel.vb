Imports System.IO

' The members of form1 that FenraVel.exe (004) calls and that no copy of form1 holds, written from
' their callers in 004 (admin, form_prop_dashb, form_dashb, form_tempoatualizacao, ...). The forms
' that stand only in 004 are reached through abreform, so every program linking form1 builds this.
Partial Public Class form1

    ''' <summary>The dashboard designer of the current tab (development mode) and its viewer.</summary>
    Public WithEvents dash As DevExpress.DashboardWin.DashboardDesigner
    Public WithEvents dash1 As DevExpress.DashboardWin.DashboardViewer
    ''' <summary>The report and the pivot of the current tab, read by form_campos and Form_bi.</summary>
    Public report As DevExpress.XtraReports.UI.XtraReport
    Public gaugexbc As DevExpress.XtraPivotGrid.PivotGridControl
    ''' <summary>Set by admin after a dashboard is added; the splash clears exportardashb for users without export rights.</summary>
    Public issql As Boolean = False
    ''' <summary>The project groups Form3_panels lists (as the menu's group box of MenuMelleTecBI's Form1).</summary>
    Friend WithEvents igrupo As New ToolStripComboBox
    Public exportardashb As Boolean = True

    ''' <summary>
    ''' A form of the running program by class name (forms such as form_tfiltron stand only in some
    ''' programs); Nothing when the program has none.
    ''' </summary>
    Private Function abreform(nome As String) As Form
        Dim t As Type = Me.GetType().Assembly.GetType(Me.GetType().Namespace & "." & nome, False, True)
        If t Is Nothing Then Return Nothing
        Return CType(Activator.CreateInstance(t), Form)
    End Function

    ''' <summary>Runs a modal form of the program with the refresh timers stopped.</summary>
    Private Sub mostraform(nome As String)
        Dim f As Form = abreform(nome)
        If f Is Nothing Then Exit Sub
        Timer1.Stop()
        Timer2.Stop()
        f.ShowDialog()
        le_timer()
    End Sub

    ''' <summary>The layout.ini of the selected tab (ini\TabPageN\layout.ini of the project folder).</summary>
    Public Function fvpath() As String
        Return pastaprojeto & "\" & pasta & "\ini\TabPage" & Trim(TabControl1.SelectedTabPageIndex + 1) & "\layout.ini"
    End Function

    ''' <summary>Colour name or "#RRGGBB" text as "#RRGGBB".</summary>
    Public Shared Function corhexa(cor As String) As String
        Dim c As Color
        If Trim(cor) = "" Then Return ""
        If Mid(Trim(cor), 1, 1) = "#" Then
            c = ColorTranslator.FromHtml(Trim(cor))
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(Trim(cor), "^[0-9A-Fa-f]{8}$") Then
            c = Color.FromArgb(Convert.ToInt32(Trim(cor), 16))
        Else
            c = Color.FromName(Trim(cor))
        End If
        Return "#" & c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
    End Function

    ' ---- components of the current tab (admin.cria_comp) ----

    Private Function novocomp(prefixo As String, c As Control) As String
        Dim n As Integer = 1
        Do While tabp.Controls.ContainsKey(prefixo & "_" & n)
            n += 1
        Loop
        vgauge = prefixo & "_" & n
        vpath = fvpath()
        c.Name = vgauge
        c.Dock = DockStyle.Fill
        tabp.Controls.Add(c)
        c.BringToFront()
        INIWrite(vpath, vgauge, "tipo", prefixo, False)
        Return vgauge
    End Function

    Public Sub cria_dash(n As Integer)
        If modo = "desenv" Then
            dash = New DevExpress.DashboardWin.DashboardDesigner()
            novocomp("dash", dash)
        Else
            dash1 = New DevExpress.DashboardWin.DashboardViewer()
            novocomp("dash", dash1)
        End If
    End Sub

    Public Sub criamapa()
        mostraform("form_map")
    End Sub

    Public Sub cria_report(n As Integer)
        report = New DevExpress.XtraReports.UI.XtraReport()
        report.Name = "report_" & n
        INIWrite(fvpath(), report.Name, "tipo", "report", False)
    End Sub

    Public Sub cria_imagem(txt As String)
        Dim p As New PictureBox With {.SizeMode = PictureBoxSizeMode.Zoom}
        novocomp("imagem", p)
    End Sub

    Public Sub cria_tline()
        novocomp("tline", New DevExpress.XtraEditors.PanelControl())
    End Sub

    Public Sub cria_webbrowser()
        novocomp("web", New WebBrowser())
    End Sub

    Public Sub exclui_dash()
        If dash IsNot Nothing Then
            INIDeleteSec(fvpath(), dash.Name)
            dash.Parent.Controls.Remove(dash)
            dash.Dispose()
            dash = Nothing
        End If
    End Sub

    ''' <summary>Chart of the component named rightcontrol: copies its series (or a cube grid's view) into destino.</summary>
    Public Function load_chart(origem As DevExpress.XtraCharts.ChartControl, destino As DevExpress.XtraCharts.ChartControl, zoom As Boolean, a1 As String, a2 As String, a3 As String, a4 As String, a5 As String, a6 As String, rightcontrol As String) As DevExpress.XtraCharts.ChartControl
        Dim c As Control() = TabControl1.SelectedTabPage.Controls.Find(rightcontrol, True)
        If c.Length > 0 AndAlso TypeOf c(0) Is DevExpress.XtraCharts.ChartControl AndAlso c(0) IsNot destino Then
            Dim o As DevExpress.XtraCharts.ChartControl = CType(c(0), DevExpress.XtraCharts.ChartControl)
            destino.DataSource = o.DataSource
            destino.Series.Clear()
            For Each s As DevExpress.XtraCharts.Series In o.Series
                destino.Series.Add(s)
            Next
            Return destino
        End If
        ' A cube grid of that name (fchart1 opened from Form_ccubex): a series per visible fact and
        ' column of the view, a point per row (its dimension values joined by "/").
        If c.Length > 0 AndAlso TypeOf c(0) Is AxCCubeX4.AxContourCubeX Then
            Dim cubo As AxCCubeX4.AxContourCubeX = CType(c(0), AxCCubeX4.AxContourCubeX)
            destino.Series.Clear()
            For j = 0 To Math.Max(cubo.HAxis.Length, 1) - 1
                If cubo.HAxis.Width > 0 AndAlso cubo.HAxis.GetSection(j).CurrentWidth = 0 Then Continue For ' the totals section
                Dim coluna As String = If(cubo.HAxis.Width > 0, String.Join("/", Enumerable.Range(0, cubo.HAxis.GetSection(j).CurrentWidth).Select(Function(k) CStr(cubo.HAxis.GetSection(j).GetValue(k)))) & " ", "")
                For Each fato As CCubeX4.IGridFact In cubo.VisibleFacts
                    Dim serie As New DevExpress.XtraCharts.Series(coluna & fato.Caption, DevExpress.XtraCharts.ViewType.Bar)
                    For i = 0 To Math.Max(cubo.VAxis.Length, 1) - 1
                        If cubo.VAxis.Width > 0 AndAlso cubo.VAxis.GetSection(i).CurrentWidth = 0 Then Continue For
                        Dim linha As String = If(cubo.VAxis.Width > 0, String.Join("/", Enumerable.Range(0, cubo.VAxis.GetSection(i).CurrentWidth).Select(Function(k) CStr(cubo.VAxis.GetSection(i).GetValue(k)))), "")
                        serie.Points.Add(New DevExpress.XtraCharts.SeriesPoint(linha, CDbl(pegaval(cubo.GetViewCell(j, i).DisplayText(fato)))))
                    Next
                    destino.Series.Add(serie)
                Next
            Next
            Return destino
        End If
        ' Nothing when no chart of that name is on the tab (fchart1 of 008 then closes).
        Return Nothing
    End Function

    ' ---- menu commands of admin on the open project ----

    Public Sub abrefiltro()
        mostraform("form_tfiltron")
    End Sub

    Public Sub editar_dashb(sender As Object, txt As String)
        mostraform("form_dashb")
    End Sub

    Public Sub CamposCalculados()
        mostraform("form_calculatedn")
    End Sub

    Public Sub tempoatualizacao()
        mostraform("form_tempoatualizacao")
    End Sub

    ''' <summary>Saves the refresh time typed in form_tempoatualizacao (rtimer) and shows it in the menu.</summary>
    Public Sub salva_tempo()
        Dim f As Form = Application.OpenForms("form_tempoatualizacao")
        If f Is Nothing Then Exit Sub
        Dim c As Control() = f.Controls.Find("ComboBoxEdit1", True)
        If c.Length = 0 Then Exit Sub
        Dim tempo As String = c(0).Text
        INIWrite(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "rtimer", tempo, False)
        ToolStripComboBox1.Text = tempo
    End Sub

    ''' <summary>Tab rotation every tsempo seconds (rabas, per login when rodiziologin is True); empty stops it.</summary>
    Public Sub rodizio(tsempo As String)
        Dim chave As String = "rabas"
        If INIRead(spath, projeto, "rodiziologin", "", False, False) = "True" And Trim(GlobalVariables.LoginName) <> "" Then chave = "rabas_" & GlobalVariables.LoginName
        INIWrite(spath, projeto, chave, tsempo, False)
        ToolStripTextBox1.Text = tsempo
        le_timer()
    End Sub

    ''' <summary>Switches between developer (desenv) and client (cliente) mode.</summary>
    Public Sub mudamodo()
        If modo = "desenv" Then
            modo = "cliente"
        Else
            modo = "desenv"
        End If
        le_timer()
    End Sub

    ''' <summary>The project's web address (url of config_&lt;projeto&gt;.ini).</summary>
    Public Sub EditarURL()
        Dim url As String = InputBox("URL:", projeto, INIRead(spath, projeto, "url", "", False, False))
        If url <> "" Then INIWrite(spath, projeto, "url", url, False)
    End Sub

    Public Sub restaurar()
        iniciando = False
        atualizar(True)
    End Sub

    Public Sub MostrarScroll()
        TabControl1.SelectedTabPage.AutoScroll = Not TabControl1.SelectedTabPage.AutoScroll
    End Sub

    Public Sub zoom()
        If TabControl1.SelectedTabPage.Controls.Count = 0 Then Exit Sub
        Dim c As Control = TabControl1.SelectedTabPage.Controls(0)
        Dim f As New Form With {.Text = projeto, .WindowState = FormWindowState.Maximized, .Icon = Me.Icon}
        Dim antes As Control = c.Parent
        f.Controls.Add(c)
        f.ShowDialog()
        antes.Controls.Add(c)
    End Sub

    Public Sub UpdateExtractDataSource()
        atualizar(True)
    End Sub

    ' ---- export ----

    Public Sub html()
        criahtml()
    End Sub

    Public Sub retro()
        imprimir()
    End Sub

    ''' <summary>Current tab ("" ) or all tabs ("all") as a PDF file (the dashboard's own export).</summary>
    Public Sub pdf(tipo As String, n As Integer, lista As Object, enviar As Boolean, a1 As String, a2 As String, a3 As String, a4 As String)
        Dim sd As New SaveFileDialog With {.Filter = "PDF|*.pdf", .FileName = projeto & ".pdf"}
        If sd.ShowDialog() <> DialogResult.OK Then Exit Sub
        If dash IsNot Nothing Then
            dash.ExportToPdf(sd.FileName)
        ElseIf dash1 IsNot Nothing Then
            dash1.ExportToPdf(sd.FileName)
        End If
    End Sub

    Public Sub exportar_ppt()
        mostraform("form_power")
    End Sub

    Public Sub Exportarexcel()
        If TabControl1.SelectedTabPage.Controls.Count > 0 AndAlso TypeOf TabControl1.SelectedTabPage.Controls(0) Is DataGridView Then
            ExportToExcel(CType(TabControl1.SelectedTabPage.Controls(0), DataGridView))
        End If
    End Sub

    Public Function le_datasource(nome As String, conexao As Object, quando As String, filtro As String) As DataTable
        Dim arquivo As String = pastaprojeto & "\datasources\" & projeto & "\" & nome & ".memo"
        If Not File.Exists(arquivo) Then Return Nothing
        Dim sql As String = ""
        For Each linha As String In File.ReadAllLines(arquivo)
            If Trim(linha) <> "" Then sql = sql & decifrar(linha) & " "
        Next
        Dim constring As String = INIRead(spath, projeto, nome & "_conexao", "", True, False)
        If Trim(constring) = "" Then constring = INIRead(spath, projeto, "stringODBC", "", True, False)
        Return ExecutaSQLDataTable(sql, constring, acha_tipoc(INIRead(spath, projeto, nome & "_tpconexao", "", False, False)))
    End Function

    Public Sub subetl(sql As String, nome As String, conexao_etl As String, tabela_etl As String, nomeconexao As String, tipoconexao As String, query As String, n As Integer, nomedatasource As String, mostra As Boolean, manteretl As Boolean, quando As String)
        Dim dt As DataTable = le_datasource(nome, Nothing, quando, "")
        If dt Is Nothing Then Exit Sub
        Dim pasta1 As String = pastaprojeto & "\datasources\" & projeto
        If Not Directory.Exists(pasta1) Then Directory.CreateDirectory(pasta1)
        dt.TableName = nome
        dt.WriteXml(pasta1 & "\" & nome & "_etl.xml", XmlWriteMode.WriteSchema)
        If mostra Then MessageBox.Show(ActiveForm, acha_idioma("ETL concluído: ", Nothing, 0) & dt.Rows.Count, projeto)
    End Sub

    Public Sub salvar_cenario(nome As String, txt As String, pivot As DevExpress.XtraPivotGrid.PivotGridControl)
        Dim pasta1 As String = pastaprojeto & "\cenarios"
        If Not Directory.Exists(pasta1) Then Directory.CreateDirectory(pasta1)
        pivot.SaveLayoutToXml(pasta1 & "\" & projeto & "_" & nome & ".xml")
    End Sub

    ' ---- project files ----

    Public Sub FazerCópiaDoProjeto()
        backup(0)
    End Sub

    ''' <summary>Brings back a copy made by FazerCópiaDoProjeto (a folder &lt;projeto&gt;_&lt;data&gt;) into the project folder.</summary>
    Public Sub ImportarProjeto()
        Dim fld As New FolderBrowserDialog With {.Description = acha_idioma("Selecione a cópia do projeto:", Nothing, 0)}
        If fld.ShowDialog() <> DialogResult.OK OrElse Trim(fld.SelectedPath) = "" Then Exit Sub
        importar(fld.SelectedPath)
    End Sub

    Private Sub importar(origem As String)
        Dim nome As String = ""
        If Directory.Exists(origem & "\configs") Then
            For Each f As String In Directory.GetFiles(origem & "\configs", "config_*.ini")
                nome = Mid(Path.GetFileNameWithoutExtension(f), 8)
            Next
        End If
        If nome = "" Then
            MessageBox.Show(ActiveForm, acha_idioma("Cópia de projeto não encontrada!", Nothing, 0), projeto)
            Exit Sub
        End If
        If CopyDirectory(origem, pastaprojeto, True, False) Then
            Dim menu As String = pastaprojeto & "\configs\MenuBI_config.ini"
            Dim livre As Integer = -1
            For p As Integer = 0 To 200
                Dim m As String = INIRead(menu, "panel" & Trim(p), "modulo", "", False, False)
                If m = nome Then livre = -2 : Exit For
                If m = "" And livre = -1 Then livre = p
            Next
            If livre >= 0 Then
                INIWrite(menu, "panel" & Trim(livre), "modulo", nome, False)
                INIWrite(menu, "panel" & Trim(livre), "titulo", INIRead(pastaprojeto & "\configs\config_" & nome & ".ini", nome, "caption", nome, False, False), False)
                INIWrite(menu, "panel" & Trim(livre), "produto", "Dashboard", False)
            End If
            MessageBox.Show(ActiveForm, acha_idioma("Projeto importado: ", Nothing, 0) & nome, projeto)
        End If
    End Sub

    ''' <summary>As ImportarProjeto, from a .zip copy at a web address.</summary>
    Public Sub ImportarProjetoWEB()
        Dim url As String = InputBox("URL (.zip):", projeto, "")
        If Trim(url) = "" Then Exit Sub
        Dim temp As String = Path.Combine(Path.GetTempPath(), "importar_" & Now.ToString("yyyyMMddHHmmss"))
        Try
            Directory.CreateDirectory(temp)
            Dim zip As String = temp & ".zip"
            Using wc As New System.Net.WebClient()
                wc.DownloadFile(url, zip)
            End Using
            Dim zf As Type = Type.GetType("System.IO.Compression.ZipFile, System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089", True)
            zf.GetMethod("ExtractToDirectory", New Type() {GetType(String), GetType(String)}).Invoke(Nothing, New Object() {zip, temp})
            importar(temp)
        Catch ex As Exception
            MessageBox.Show(ActiveForm, acha_idioma("Erro ao importar: ", Nothing, 0) & ex.Message, projeto)
        End Try
    End Sub

    ''' <summary>An installable copy: the program's files with this project, in a folder picked by the user.</summary>
    Public Sub Instalador()
        Dim fld As New FolderBrowserDialog With {.Description = acha_idioma("Selecione a pasta do instalador:", Nothing, 0)}
        If fld.ShowDialog() <> DialogResult.OK OrElse Trim(fld.SelectedPath) = "" Then Exit Sub
        Dim destino As String = fld.SelectedPath & "\" & projeto
        Directory.CreateDirectory(destino & "\configs")
        For Each f As String In Directory.GetFiles(Application.StartupPath)
            Dim ext As String = LCase(Path.GetExtension(f))
            If ext = ".exe" Or ext = ".dll" Or ext = ".config" Or ext = ".so" Then File.Copy(f, destino & "\" & Path.GetFileName(f), True)
        Next
        For Each f As String In New String() {"config1.ini", "config_geral.ini", "MenuBI_config.ini", "config_" & projeto & ".ini"}
            If File.Exists(pastaprojeto & "\configs\" & f) Then File.Copy(pastaprojeto & "\configs\" & f, destino & "\configs\" & f, True)
        Next
        CopyDirectory(pastaprojeto & "\" & projeto, destino & "\" & projeto, True, False)
        MessageBox.Show(ActiveForm, acha_idioma("Instalador gerado em: ", Nothing, 0) & destino, projeto)
    End Sub

    ''' <summary>
    ''' The project's version on its update site (lsite of config_&lt;projeto&gt;.ini, where Publicar
    ''' has versao.txt and &lt;projeto&gt;.zip sent): the date of the project's line of the site's
    ''' versao.txt against that of the versao.txt beside the program, as admin.verificar does for
    ''' the program.
    ''' </summary>
    Public Sub verificarprojeto()
        Try
            Dim site As String = New System.Net.WebClient().DownloadString(INIRead(spath, projeto, "lsite", "", False, False) & "/versao.txt")
            Dim local As String = ""
            If File.Exists(Application.StartupPath & "\versao.txt") Then local = File.ReadAllText(Application.StartupPath & "\versao.txt")
            Dim dsite As String = datadoprojeto(site)
            Dim dlocal As String = datadoprojeto(local)
            If IsDate(dsite) AndAlso (Not IsDate(dlocal) OrElse CDate(dsite) > CDate(dlocal)) Then
                MessageBox.Show(ActiveForm, acha_idioma("Nova versão do projeto: ", Nothing, 0) & dsite, projeto)
            Else
                MessageBox.Show(ActiveForm, acha_idioma("Seu projeto já está atualizado!", Nothing, 0), projeto)
            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, acha_idioma("Erro ao verificar versão: ", Nothing, 0) & ex.Message, projeto)
        End Try
    End Sub

    ''' <summary>The date of the project's line ("projeto,data") of a versao.txt; "" when it has none.</summary>
    Private Function datadoprojeto(txt As String) As String
        For Each linha As String In Split(txt, vbLf)
            Dim c As String() = Split(linha, ",")
            If UBound(c) > 0 AndAlso Trim(LCase(c(0))) = LCase(projeto) Then Return Trim(c(1).Replace(vbCr, ""))
        Next
        Return ""
    End Function

    ' ---- charts and grids of the current dashboard ----

    Private Function chartatual() As DevExpress.XtraCharts.ChartControl
        For Each c As Control In TabControl1.SelectedTabPage.Controls
            If TypeOf c Is DevExpress.XtraCharts.ChartControl Then Return CType(c, DevExpress.XtraCharts.ChartControl)
        Next
        Return Nothing
    End Function

    Public Sub CoresSériesGráfico()
        Dim ch As DevExpress.XtraCharts.ChartControl = chartatual()
        If ch Is Nothing Then Exit Sub
        Dim cd As New ColorDialog
        For Each s As DevExpress.XtraCharts.Series In ch.Series
            If cd.ShowDialog() <> DialogResult.OK Then Exit For
            INIWrite(fvpath(), ch.Name, s.Name & "_cor", corhexa(cd.Color.Name), False)
        Next
    End Sub

    Public Sub Comentários()
        Dim ch As DevExpress.XtraCharts.ChartControl = chartatual()
        If ch Is Nothing Then Exit Sub
        Dim t As String = InputBox(acha_idioma("Comentário:", Nothing, 0), projeto, INIRead(fvpath(), ch.Name, "comentario", "", False, False))
        INIWrite(fvpath(), ch.Name, "comentario", t, False)
    End Sub

    Public Sub fonteslabelgrafico()
        Dim ch As DevExpress.XtraCharts.ChartControl = chartatual()
        If ch Is Nothing Then Exit Sub
        Dim fd As New FontDialog
        If fd.ShowDialog() = DialogResult.OK Then INIWrite(fvpath(), ch.Name, "fontelabel", New FontConverter().ConvertToInvariantString(fd.Font), False)
    End Sub

    Public Sub Limparfonteslabelgrafico()
        Dim ch As DevExpress.XtraCharts.ChartControl = chartatual()
        If ch Is Nothing Then Exit Sub
        INIDelete(fvpath(), ch.Name, "fontelabel")
    End Sub

    Public Sub AlterarTextoCondiçãoWHER()
        Dim t As String = InputBox("WHERE:", projeto, INIRead(fvpath(), vgauge, "textowhere", "", False, False))
        INIWrite(fvpath(), vgauge, "textowhere", t, False)
    End Sub

    Public Sub GridView1_CustomDrawColumnHeader(sender As Object, e As DevExpress.XtraGrid.Views.Grid.ColumnHeaderCustomDrawEventArgs)
        Dim cor As String = INIRead(fvpath(), vgauge, "corcabecalho", "", False, False)
        If cor <> "" Then e.Appearance.BackColor = ColorTranslator.FromHtml(cor)
    End Sub

    Public Sub GridView1_CustomDrawFooterCell(sender As Object, e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs)
        Dim cor As String = INIRead(fvpath(), vgauge, "corrodape", "", False, False)
        If cor <> "" Then e.Appearance.BackColor = ColorTranslator.FromHtml(cor)
    End Sub

    ' ---- the call forms of 004 for members that form1 holds with fewer parameters ----

    Public Function repc(x As String, lastname As String, a3 As Object, a4 As Object) As String
        Return repc(x, lastname)
    End Function

    Public Function ExecutaSQLDataTable(sql As Object, constring As String, Optional tipo2 As String = "", Optional mostra As Boolean = True, Optional a5 As String = "", Optional a6 As String = "") As DataTable
        If TypeOf sql Is Control Then sql = CType(sql, Control).Text
        Return ExecutaSQLDataTable(CStr(sql), constring, tipo2)
    End Function

    ''' <summary>
    ''' The statement typed in a TextBox (004 passes its INSERT/UPDATE/DELETE this way) runs on
    ''' the database as it is; other text goes the way of the String form.
    ''' </summary>
    Public Function ExecutaSQLScalar(sql As Object, constring As String, Optional result As String = "", Optional tipo1 As String = "", Optional gauge As Object = Nothing, Optional a6 As String = "")
        If Not TypeOf sql Is Control Then Return ExecutaSQLScalar(CStr(sql), constring, result, tipo1, gauge)
        Dim texto As String = Trim(CType(sql, Control).Text)
        If texto = "" Then Return Nothing
        Dim conn As Object = Nothing
        Try
            conn = oconexao(constring, IIf(Trim(constring) <> "", "x", ""), tipo1, "")
            Dim cmd = ocommand(texto, conn, IIf(Trim(constring) <> "", "x", ""), "", tipo1, "")
            conn.Open()
            Dim res = cmd.ExecuteScalar
            If IsDBNull(res) Then res = 0
            Return res
        Catch ex As Exception
            If modo = "desenv" Then MessageBox.Show(Form.ActiveForm, "Erro(1scalar): " & ex.Message & vbCr & " query: " & texto)
            Return 0
        Finally
            If conn IsNot Nothing Then conn.Close()
        End Try
    End Function

    Public Function executaini(sql As Control) As Object
        Return executaini(sql.Text)
    End Function

    Public Sub carrega_sql(tip As String, bitipo As String, tplan As String, vcombo As Boolean, paren As String, vcenario As String, a7 As String, a8 As Boolean)
        carrega_sql(tip, bitipo, tplan, vcombo, paren, vcenario)
    End Sub

    Public Sub email(n As Integer, mensagem As String, Optional etl As String = "")
        email(n)
    End Sub

    Public Sub backup(n As Integer, a2 As String, Optional a3 As Boolean = False, Optional a4 As Boolean = False, Optional a5 As Boolean = False)
        backup(n)
    End Sub

    Public Sub atualizar(vcombo As Boolean, a2 As Boolean)
        atualizar(vcombo)
    End Sub

    Public Sub recarrega_filtros(n As Integer)
        recarrega_filtros()
    End Sub

    Public Sub layouts(cnome As String, tip As String, bitipo As String, tplan As String, id As String, varre As String, vcombo As Boolean, paren As String, llist As Boolean, lecombo As String, vcenario As String, a12 As String)
        layouts(cnome, tip, bitipo, tplan, id, varre, vcombo, paren, llist, lecombo, vcenario)
    End Sub

    ''' <summary>A BI pivot at the top left of the current tab.</summary>
    Public Sub criabi()
        criabi(0, 0)
    End Sub

    ''' <summary>
    ''' The data of the current tab for the AI assistant, in the file form_ia uploads (farquivo():
    ''' temp\&lt;login&gt;_&lt;projeto&gt;_TabpageN_.xlsx): a sheet per component of the tab's layout.ini
    ''' with the rows it shows, those of its data source (datasource) or of its query (value, or its
    ''' .memo beside layout.ini), read on the project's connection.
    ''' </summary>
    Public Sub gerardados()
        Dim lay As String = fvpath()
        If Not File.Exists(lay) Then Exit Sub
        Dim objExcel As New Microsoft.Office.Interop.Excel.Application()
        Dim livro As Microsoft.Office.Interop.Excel.Workbook = objExcel.Workbooks.Add()
        Dim n As Integer = 0
        For Each linha As String In File.ReadAllLines(lay)
            If Not Trim(linha).StartsWith("[") Then Continue For
            Dim comp As String = Trim(linha).Trim("["c, "]"c)
            Dim dt As DataTable
            Dim fonte As String = Trim(INIRead(lay, comp, "datasource", "", False, False))
            If fonte <> "" Then
                dt = le_datasource(fonte, Nothing, "", "")
            Else
                Dim sql As String = INIRead(lay, comp, "value", "", False, False)
                Dim memo As String = Path.GetDirectoryName(lay) & "\" & comp & ".memo"
                If InStr(LCase(sql), "_memo") > 0 Then sql = If(File.Exists(memo), String.Join(" ", File.ReadAllLines(memo)), "")
                If Trim(sql) = "" Then Continue For
                dt = ExecutaSQLDataTable(repc(repq(sql), ""), "")
            End If
            If dt Is Nothing OrElse dt.Columns.Count = 0 Then Continue For
            n = n + 1
            Dim folha As Microsoft.Office.Interop.Excel.Worksheet = If(n = 1, livro.Worksheets(1), livro.Worksheets.Add())
            folha.Name = comp
            For i = 0 To dt.Columns.Count - 1
                folha.Cells(1, i + 1) = dt.Columns(i).ColumnName
                For j = 0 To dt.Rows.Count - 1
                    folha.Cells(j + 2, i + 1) = dt.Rows(j)(i)
                Next
            Next
        Next
        If n = 0 Then Exit Sub
        If Not Directory.Exists(pastaprojeto & "\temp") Then Directory.CreateDirectory(pastaprojeto & "\temp")
        livro.SaveAs(pastaprojeto & "\temp\" & GlobalVariables.LoginName & "_" & projeto & "_Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1) & "_.xlsx")
    End Sub
End Class
