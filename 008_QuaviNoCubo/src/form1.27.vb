' These are event handlers on the main form, and most of them read or write keys in INI files
' through INIRead and INIWrite. The spath/projeto section holds project-wide settings, and the
' vpath file, sectioned by the current tab's Name, holds per-tab settings. RetrairGrupoDeAbas
' reads grupos.ini and one INI file per group, then hides the tabs that share a group with the
' current tab. The remaining handlers switch the UI culture, edit the three WHERE-condition
' strings, manage a saved label font, and open help pages, videos, a remote-support program or the
' project log.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports System.Data.OleDb
Imports System.Net.Mail
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Menu
Imports System.IO
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraCharts.Native
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.Export
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraSplashScreen
Imports CCubexXLib
Imports DevExpress.XtraBars

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Private Sub RetrairGrupoDeAbasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetrairGrupoDeAbasToolStripMenuItem.Click

        ' The current tab's caption is what the code looks for in each group's member list, and
        ' the members are also tab names passed to acha_tabi.
        Dim wusuarios As String = tabp.Text

        Dim vpath_gp As String = pastaprojeto & "\" & pasta & "\" & "grupos.ini"

        If System.IO.File.Exists(vpath_gp) Then
            Dim wread_gp As StreamReader = New StreamReader(vpath_gp)
            Dim wreadgp As String

            ' Each line of grupos.ini is a group name with a matching "<group>.ini" file in the
            ' same folder; groups whose file is missing are skipped.
            Do While wread_gp.Peek <> -1
                wreadgp = wread_gp.ReadLine()
                'Verificar se usuário faz parte do grupo 

                Dim vpath_ini1 As String = pastaprojeto & "\" & pasta & "\" & wreadgp & ".ini"
                If System.IO.File.Exists(vpath_ini1) Then
                    Dim wread As StreamReader = New StreamReader(vpath_ini1)
                    Dim wreadl As String
                    ' Only the first line of the group file is read; it holds the comma-separated
                    ' members.
                    wreadl = wread.ReadLine()
                    wread.Close()
                    Dim vsimnao As Boolean = False
                    Dim tp() As String = Split(wreadl, ",")
                    For c = 0 To UBound(tp)
                        ' Both sides are trimmed, so spaces after the commas do not break the
                        ' match.
                        If Trim(tp(c)) = Trim(wusuarios) Then
                            vsimnao = True
                            Exit For
                        End If
                    Next

                    If vsimnao = True Then
                        'COMPRIMIR GRUPO
                        Dim wininicial As String = Trim(INIRead(spath, projeto, wreadgp & "_abaprincipal"))
                        Dim vconta As Integer = 0
                        For c = 0 To UBound(tp)
                            Dim wtabi As Integer
                            wtabi = acha_tabi(tp(c).ToString)

                            ' Inside the parentheses And binds tighter than Or, so a tab is hidden
                            ' when it exists and either differs from a non-empty principal tab or
                            ' no principal is set. Example: members "Vendas, Custos, Metas" with
                            ' principal "Vendas" hide Custos and Metas, while an empty principal
                            ' hides all three, including the current tab.
                            If wtabi >= 0 And (Trim(tp(c).ToString) <> Trim(wininicial) And Trim(wininicial) <> "" Or Trim(wininicial) = "") Then
                                TabControl1.TabPages.Item(wtabi).PageVisible = False
                                vconta += 1
                            End If
                        Next
                        ' Only the first group that contains the current tab is collapsed; later
                        ' lines of grupos.ini are not read.
                        Exit Do
                    End If
                End If
            Loop
            wread_gp.Close()
        End If


    End Sub

    Private Sub EnviarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnviarToolStripMenuItem.Click
        email(-1)

    End Sub

    Private Sub ConfigurarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ConfigurarToolStripMenuItem1.Click
        Form_envia_mail.ShowDialog()
    End Sub

    Private Sub XxToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' The culture code is saved first because idiomam reapplies the interface language after
        ' this write.
        INIWrite(spath, projeto, "culture", "CN")
        idiomam()
    End Sub

    Private Sub PortuguêsPTToolStripMenuItem_Click(sender As Object, e As EventArgs)
        INIWrite(spath, projeto, "culture", "PT")
        idiomam()
    End Sub


    Public Sub chart_BoundDataChangedx(sender As Object, e As EventArgs)
        Try

            ' When sender is not a ChartControl, TryCast yields Nothing and the property access
            ' throws; the empty Catch swallows that, as well as any font-parsing error.
            If (TryCast(sender, ChartControl)).Diagram IsNot Nothing Then
                Dim wfontel As String
                ' The font is stored per tab, under a section named after the current tab's Name.
                wfontel = INIRead(vpath, tabp.Name, "labelfonte")
                ' An empty value, such as one written by LimparToolStripMenuItem_Click, leaves the
                ' form font unchanged.
                If Trim(wfontel) <> "" Then
                    Me.Font = FontFromString(wfontel)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CriarToolStripMenuItem_Click(sender As Object, e As EventArgs)

        'grava fonte do label
        Dim FontDialog1 As FontDialog = New FontDialog()
        Dim wfontel As String
        ' The dialog is preloaded with the saved font only when one exists; otherwise it opens
        ' with its default font.
        wfontel = INIRead(vpath, tabp.Name, "labelfonte")
        If Trim(wfontel) <> "" Then
            Me.Font = FontFromString(wfontel)
            FontDialog1.Font = Me.Font
        End If

        If FontDialog1.ShowDialog() = DialogResult.OK Then
            ' The chosen font is only serialized and saved here; it is applied when labelfonte is
            ' read again, as in chart_BoundDataChangedx.
            wfontel = FontToString(FontDialog1.Font)
            INIWrite(vpath, tabp.Name, "labelfonte", wfontel)
        End If
    End Sub
    Private Sub LimparToolStripMenuItem_Click(sender As Object, e As EventArgs)
        INIWrite(vpath, tabp.Name, "labelfonte", "")
    End Sub


    ''' <summary>
    ''' Returns the Portuguese month name for "1" to "12", with surrounding spaces ignored (" 3 "
    ''' gives "Março"). Any other input, including "01", matches no case and returns Nothing.
    ''' </summary>
    Public Function acha_mes(valor As String) As String

        Dim wacha_mes As String

        Select Case Trim(valor)
            Case "1"
                wacha_mes = "Janeiro"
            Case "2"
                wacha_mes = "Fevereiro"
            Case "3"
                wacha_mes = "Março"
            Case "4"
                wacha_mes = "Abril"
            Case "5"
                wacha_mes = "Maio"
            Case "6"
                wacha_mes = "Junho"
            Case "7"
                wacha_mes = "Julho"
            Case "8"
                wacha_mes = "Agosto"
            Case "9"
                wacha_mes = "Setembro"
            Case "10"
                wacha_mes = "Outubro"
            Case "11"
                wacha_mes = "Novembro"
            Case "12"
                wacha_mes = "Dezembro"
        End Select


        Return wacha_mes

    End Function

    Private Sub AlterarTextoCondiçãoWHERToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim wtexto As String
        Dim wtextoini As String

        ' Each prompt reads its own key: wher_texto, wher_texto2 and wher_texto3.
        wtextoini = INIRead(spath, projeto, "wher_texto", "Conteudo para condição Wher: ")
        wtexto = Trim(wtextoini)
        ' The prompt text goes through acha_idioma for translation, and the current value is the
        ' default. Cancelling InputBox returns an empty string, which replaces wher.
        wher = InputBox(acha_idioma(wtexto, Nothing), , wher)
        ' The value is saved only when wher_salvar is exactly "True" after trimming; wher_ultdata
        ' is overwritten with the current time at each saved prompt.
        If Trim(INIRead(spath, projeto, "wher_salvar")) = "True" Then
            INIWrite(spath, projeto, "wher_conteudo", wher)
            INIWrite(spath, projeto, "wher_ultdata", Now)
        End If

        wtextoini = INIRead(spath, projeto, "wher_texto2", "Conteudo para condição Wher2: ")
        wtexto = Trim(wtextoini)
        ' The three prompts always run in sequence, so cancelling one does not skip the next.
        wher2 = InputBox(acha_idioma(wtexto, Nothing), , wher2)
        If Trim(INIRead(spath, projeto, "wher_salvar")) = "True" Then
            INIWrite(spath, projeto, "wher_conteudo2", wher2)
            INIWrite(spath, projeto, "wher_ultdata", Now)
        End If

        wtextoini = INIRead(spath, projeto, "wher_texto3", "Conteudo para condição Wher3: ")
        wtexto = Trim(wtextoini)
        wher3 = InputBox(acha_idioma(wtexto, Nothing), , wher3)
        If Trim(INIRead(spath, projeto, "wher_salvar")) = "True" Then
            INIWrite(spath, projeto, "wher_conteudo3", wher3)
            INIWrite(spath, projeto, "wher_ultdata", Now)
        End If
    End Sub

    Public Function tabpag() As String

        'pega indice das abas
        Dim wtabp As String
        ' The default name is built from the 1-based position of the selected tab; a selected
        ' index of 2 gives "Tabpage3".
        wtabp = "Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)

        Try

            ' A positive number from acha_tabn for the tab caption overrides the position. A
            ' non-numeric result fails the Integer conversion and is swallowed, keeping the
            ' default name.
            Dim wtabn As Integer = Trim(acha_tabn(tabp.Text))
            If wtabn > 0 Then
                wtabp = "Tabpage" & Trim(wtabn)
            End If
        Catch ex As Exception

        End Try

        Return wtabp

    End Function

    Private Sub ToolStripComboBox1_Click(sender As Object, e As EventArgs) Handles ToolStripComboBox1.Click

    End Sub


    Private Sub TutoriaisToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles TutoriaisToolStripMenuItem1.Click

        Dim sFilePath As String

        sFilePath = "https://www.youtube.com/playlist?list=PLAYLIST_ID_TUTORIAIS"

        Dim myProcess As New Process

        ' The target is a web address, so starting it opens it with the system's default handler
        ' rather than running a program.
        myProcess.StartInfo.FileName = sFilePath
        myProcess.Start()

    End Sub

    Private Sub BIToolStripMenuItem1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub PlanilhaToolStripMenuItem1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub GraficoToolStripMenuItem1_Click(sender As Object, e As EventArgs)
    End Sub


    Private Sub DicasToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TutoriaisToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DicasToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles DicasToolStripMenuItem1.Click

        Dim sFilePath As String

        sFilePath = "https://www.youtube.com/playlist?list=PLAYLIST_ID_DICAS"

        Dim myProcess As New Process

        myProcess.StartInfo.FileName = sFilePath
        myProcess.Start()


    End Sub

    Private Sub XToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles XToolStripMenuItem.Click

        Dim myProcess As New Process
        ' The help page location can be overridden by the PrimeirosPassos key; a blank value falls
        ' back to the built-in address.
        Dim sFilePath As String = INIRead(spath, projeto, "PrimeirosPassos")
        If Trim(sFilePath) <> "" Then
            myProcess.StartInfo.FileName = sFilePath
        Else
            myProcess.StartInfo.FileName = "www.help-center.example/Quavino/PrimeirosPassos/PrimeirosPassos.html"
        End If

        myProcess.Start()

    End Sub

    Private Sub UsandoOBIToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles UsandoOBIToolStripMenuItem.Click
        Dim myProcess As New Process
        ' The same override-or-default pattern is used with the BIQuavino key.
        Dim sFilePath As String = INIRead(spath, projeto, "BIQuavino")
        If Trim(sFilePath) <> "" Then
            myProcess.StartInfo.FileName = sFilePath
        Else
            myProcess.StartInfo.FileName = "www.help-center.example/Quavino/BIQuavino/BIQuavino.html"
        End If
        myProcess.Start()
    End Sub

    Private Sub UsandoPlanilhasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsandoPlanilhasToolStripMenuItem.Click
        Dim myProcess As New Process
        ' This one is keyed on PlanilhaQuavino; the trailing space in the default address is
        ' passed to the process as given.
        Dim sFilePath As String = INIRead(spath, projeto, "PlanilhaQuavino")
        If Trim(sFilePath) <> "" Then
            myProcess.StartInfo.FileName = sFilePath
        Else
            myProcess.StartInfo.FileName = "www.help-center.example/Quavino/PlanilhaQuavino/PlanilhaQuavino.html "
        End If
        myProcess.Start()
    End Sub


    Private Sub ConfigurandoOProjetoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ConfigurandoOProjetoToolStripMenuItem.Click
        ' video receives a topic key; the grafico, planilha and BI items below call it the same
        ' way.
        video("projeto")
    End Sub

    Private Sub PlanilhasComBancoDeDadosToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles PlanilhasComBancoDeDadosToolStripMenuItem.Click
        Dim myProcess As New Process
        ' This one is keyed on Planilhadados, with the same fallback rule.
        Dim sFilePath As String = INIRead(spath, projeto, "Planilhadados")
        If Trim(sFilePath) <> "" Then
            myProcess.StartInfo.FileName = sFilePath
        Else
            myProcess.StartInfo.FileName = "www.help-center.example/Quavino/Planilhadados/Planilhadados.html "
        End If
        myProcess.Start()
    End Sub

    Private Sub GraficoToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles GraficoToolStripMenuItem1.Click
        video("grafico")
    End Sub

    Private Sub PlanilhaToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles PlanilhaToolStripMenuItem1.Click
        video("planilha")
    End Sub

    Private Sub BIToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles BIToolStripMenuItem1.Click
        video("BI")
    End Sub


    Private Sub ManualWebToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ManualWebToolStripMenuItem.Click
        ' The manual opens only when modo is "desenv"; in any other mode the click does nothing.
        If modo = "desenv" Then
            Dim myProcess As New Process
            myProcess.StartInfo.WorkingDirectory = Application.StartupPath & "\ajuda"
            ' Only a culture of exactly "PT-BR" selects the first page; every other value,
            ' including "PT" or "CN" written by the language items, selects the second. When the
            ' key is absent, ipadrao is used.
            If Trim(INIRead(spath, projeto, "culture", ipadrao)) = "PT-BR" Then
                myProcess.StartInfo.FileName = "http://www.manual-portal.example:88/Web/default.aspx#pageid=manual-web"
            Else
                myProcess.StartInfo.FileName = "http://www.manual-portal.example:88/Web%20English/default.aspx#pageid=manual-web "
            End If

            myProcess.Start()

        End If
    End Sub

    Private Sub SuporteRemotoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles SuporteRemotoToolStripMenuItem.Click

        ' The executable is launched from the ajuda folder under pastaprojeto; the path is not
        ' checked before starting it.
        Process.Start(pastaprojeto & "\ajuda\AcessoRemoto_FenraVel.exe")

    End Sub


    Private Sub ToolStripMenuItem24_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click

        ' Each project has its own log file, named after projeto, in the log folder.
        Dim vfile As String = pastaprojeto & "\log\log_" & projeto & ".txt"
        If System.IO.File.Exists(vfile) Then

            Dim myProcess As New Process
            ' The text file is opened with the program associated with its extension, and only
            ' when it already exists.
            myProcess.StartInfo.FileName = vfile
            myProcess.Start()
        End If
    End Sub
End Class
