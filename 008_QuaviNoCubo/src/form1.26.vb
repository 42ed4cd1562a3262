' Event handlers and helpers of the main form, mostly driven by context-menu and toolbar clicks.
' Font and colour choices, the connection kind, tab names and the navigation panel position are
' stored with INIWrite under the projeto section of spath and read back with INIRead under the
' same keys. Context-menu handlers act on rightcontrol, which MouseDownWithoutMove sets to the
' last pressed control, so that press has to come before the menu click. Tab handlers keep
' TabControl1, the 1-based vnometab array and the numbered tabpages keys in step. The installer
' handler rewrites a script file in place and then starts an external tool on it.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.Utils.DragDrop
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports DevExpress.XtraTab
Imports DevExpress.XtraNavBar
Imports System.Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the font dialog preloaded with the saved query font and returns True only on OK, after
    ''' saving the choice; Cancel returns False and leaves the stored value as it was.
    ''' </summary>
    Public Function qaparencia() As Boolean
        Dim ret = False
        Dim temp As String = INIRead(spath, projeto, "query_fonte", "", False, False)
        Dim FDial = New FontDialog()
        If temp <> "" Then
            Try
                ' An unparsable saved value leaves the dialog on its default font instead of
                ' stopping the handler.
                FDial.Font = FontFromString(temp)
            Catch ex As Exception

            End Try

        End If

        If FDial.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ret = True
            INIWrite(spath, projeto, "query_fonte", FontToString(FDial.Font), False)

        End If

        Return ret

    End Function
    ''' <summary>
    ''' Same flow as qaparencia but for the background colour kept under query_fonte_fundo. The
    ''' saved text is read first as a signed ARGB integer and, if that conversion throws, as a
    ''' colour name such as "Red".
    ''' </summary>
    Public Function qaparenciaf() As Boolean
        Dim ret = False
        Dim temp As String = INIRead(spath, projeto, "query_fonte_fundo", "", False, False)
        Dim FDial = New System.Windows.Forms.ColorDialog()
        If temp <> "" Then
            Try
                FDial.Color = Color.FromArgb(CInt(temp))
            Catch ex As Exception

                Try
                    FDial.Color = Color.FromName(temp)
                Catch ex2 As Exception

                End Try

            End Try

        End If

        If FDial.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ret = True
            ' ToArgb is written as a signed decimal, so opaque black (alpha FF) is stored as
            ' -16777216, and CInt above reads that same text back.
            INIWrite(spath, projeto, "query_fonte_fundo", FDial.Color.ToArgb(), False)

        End If

        Return ret

    End Function
    ''' <summary>
    ''' Mirror of qaparenciaf for the text colour key query_fonte_letras, with the same
    ''' integer-then-name parsing of the saved value.
    ''' </summary>
    Public Function qaparencial() As Boolean
        Dim ret = False
        Dim temp As String = INIRead(spath, projeto, "query_fonte_letras", "", False, False)
        Dim FDial = New System.Windows.Forms.ColorDialog()
        If temp <> "" Then
            Try
                FDial.Color = Color.FromArgb(CInt(temp))
            Catch ex As Exception

                Try
                    FDial.Color = Color.FromName(temp)
                Catch ex2 As Exception

                End Try

            End Try

        End If

        If FDial.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ret = True
            INIWrite(spath, projeto, "query_fonte_letras", FDial.Color.ToArgb(), False)

        End If

        Return ret

    End Function

    ''' <summary>
    ''' Uses the invariant culture, so the stored string reads back the same whatever the machine's
    ''' decimal separator; FontFromString is its inverse.
    ''' </summary>
    Public Shared Function FontToString(ByVal font As Font) As String
        Dim str As String

        Dim fc As New System.Drawing.FontConverter()
        str = fc.ConvertToInvariantString(font)

        Return str
    End Function

    ''' <summary>
    ''' Returns Nothing for blank or whitespace input and for any text the converter rejects,
    ''' because the exception is swallowed, so callers must allow for Nothing.
    ''' </summary>
    Public Shared Function FontFromString(ByVal str As String) As Font
        Dim ft As Font = Nothing
        Try
            If Trim(str) <> "" Then
                Dim fc As New System.Drawing.FontConverter()
                ft = CType(fc.ConvertFromInvariantString(str), Font)
                Return ft
            End If
        Catch ex As Exception

        End Try

        Return ft
    End Function

    Function tabpp() As Integer
        Return TabControl1.SelectedTabPageIndex
    End Function
    ''' <summary>
    ''' Index of the selected page of the inner tab control of the Form_ccubex held in tabp under
    ''' the control name "form_ccubex". Returns 0 when there is no such child, which looks the same
    ''' as the first page being selected.
    ''' </summary>
    Function tabpi() As Integer
        If tabp.Controls("form_ccubex") IsNot Nothing Then
            Dim pform As Form_ccubex = tabp.Controls("form_ccubex")
            If pform IsNot Nothing Then
                Return pform.TabControl1.SelectedTabPageIndex
            Else
                Return 0
            End If

        Else
            Return 0

        End If
    End Function

    ''' <summary>
    ''' Removes the stored colour of the series marked in dtv, then redraws the chart so it falls
    ''' back to its normal colour. The marked row is the first one whose valor equals -999999. If no
    ''' row has the marker, or the name found is blank, nothing is deleted.
    ''' </summary>
    Private Sub ExcluirCorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirCorToolStripMenuItem.Click
        ' rightcontrol must hold the chart here; the assignment converts it implicitly.
        gaugexch = rightcontrol

        Dim variavel As String = ""
        For i As Integer = 0 To dtv.Rows.Count - 1

            If dtv.Rows(i).Item("valor") = -999999 Then
                If gaugexch.Series.Count = 1 Then
                    ' Mid is 1-based, so the name starts at its third character, e.g. "abSales"
                    ' becomes "Sales"; with several series the plain variavel1 column is used
                    ' instead.
                    variavel = Mid(dtv.Rows(i).Item("variavel"), 3)
                Else
                    variavel = dtv.Rows(i).Item("variavel1")
                End If
                Exit For
            End If
        Next

        If Trim(variavel) <> "" Then
            Dim tgname As String = gaugexch.Name
            ' Section name is chart name, underscore, variable, e.g. chart "chart3" and variable
            ' "Sales" gives "chart3_Sales".
            INIDelete(vpath, tgname & "_" & variavel, "color")
            load_chart(gaugexch, Nothing, True, "", "", "", "", "", "", "")
        End If

    End Sub

    Private Sub TeclasDeAtalhosToolStripMenuItem_Click(sender As Object, e As EventArgs)
        form_atalhos.ShowDialog()
    End Sub

    Private Sub SuporteRemotoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Process.Start(pastaprojeto & "\ajuda\AcessoRemoto_FenraVel.exe")
    End Sub

    Private Sub SuporteRemotoToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        Process.Start(pastaprojeto & "\ajuda\AcessoRemoto_FenraVel.exe")
    End Sub

    ''' <summary>
    ''' Collects four values: output folder, installer file name, suggested install folder and
    ''' source folder. Only cancelling the folder dialog aborts; a cancelled InputBox yields an
    ''' empty string, and that empty string is still written into the script.
    ''' </summary>
    Private Sub InstaladorToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim cif As String = pastaprojeto & "\Instalador\fenravel.ci"
        Dim fbrowser As New FolderBrowserDialog
        fbrowser.Description = "Pasta para gerar o instalador:"
        fbrowser.SelectedPath = "c:\windows\temp"
        If fbrowser.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim pastagerar = fbrowser.SelectedPath
        Dim nomeinstalador As String
        Dim nomepasta As String
        Dim pastaorigim As String

        If Trim(pastagerar) <> "" Then
            nomeinstalador = InputBox(acha_idioma("Nome para gerar o instalador: ", Nothing, 0), acha_idioma("Nome instalador", Nothing, 0), "MelleTecBI_setup.exe")
            nomepasta = InputBox(acha_idioma("Pasta sugerida para instalar: ", Nothing, 0), acha_idioma("Pasta para instalar", Nothing, 0), "c:\MelleTecBI")
            pastaorigim = InputBox(acha_idioma("Pasta origem FenraVel: ", Nothing, 0), acha_idioma("Pasta origem", Nothing, 0), pastaprojeto)


            ' fenravel.ci is rewritten in place. Each tag is matched case-insensitively with or
            ' without a space before ">", and the whole matching line is replaced, so any other
            ' text on that line is lost.
            Dim lines() As String
            ' The file is both read and written with Encoding.Default, so its text stays in the
            ' machine's ANSI code page.
            lines = File.ReadAllLines(cif, Encoding.Default)

            For i = 0 To lines.Length - 1

                Dim c As Integer
                c = InStr(LCase(lines(i)), "<output >")
                If c = 0 Then c = InStr(LCase(lines(i)), "<output>")
                If c > 0 Then
                    ' Output, instpath and filename lines are closed with "</>", while exename
                    ' gets its own named closing tag.
                    lines(i) = "<output>" & pastagerar & "</>"
                End If

                Dim c1 As Integer
                c1 = InStr(LCase(lines(i)), "<exename>")
                If c1 = 0 Then c1 = InStr(LCase(lines(i)), "<exename >")
                If c1 > 0 Then
                    lines(i) = "<exename>" & nomeinstalador & "</exename>"
                End If

                Dim c2 As Integer
                c2 = InStr(LCase(lines(i)), "<instpath >")
                If c2 = 0 Then c2 = InStr(LCase(lines(i)), "<instpath>")
                If c2 > 0 Then
                    lines(i) = "<instpath>" & nomepasta & "</>"
                End If

                Dim c3 As Integer
                c3 = InStr(LCase(lines(i)), "<filename >")
                If c3 = 0 Then c3 = InStr(LCase(lines(i)), "<filename>")
                If c3 > 0 Then
                    lines(i) = "<filename>" & pastaorigim & "</>"
                End If
            Next

            File.WriteAllLines(cif, lines, Encoding.Default)
            ' Using disposes only the Process object right after Start; the started tool keeps
            ' running and this handler does not wait for it.
            Using test = New Process()

                ' The tool runs from under Application.StartupPath, but the script path passed to
                ' it is built from pastaprojeto, so the two folders can differ.
                test.StartInfo.WorkingDirectory = Application.StartupPath & "\Instalador\CreateInstall Free"
                test.StartInfo.FileName = "cif.exe"
                test.StartInfo.Arguments = ControlChars.Quote & pastaprojeto & "\Instalador\fenravel.ci" & ControlChars.Quote
                test.Start()
            End Using

        End If

    End Sub

    Private Sub VerNoGráficoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerNoGráficoToolStripMenuItem.Click
        Dim f1 = New fchart1()
        fchart1.bion = True
        f1.Show()

    End Sub

    ''' <summary>
    ''' Appends to logDev.txt, resolved against the current working directory and created if absent.
    ''' Each entry is a blank line, a header with time and date, the message line and a dashed
    ''' separator. Being Shared, it can be called without a form instance.
    ''' </summary>
    Public Shared Sub Log(logMessage As String)

        Using w As StreamWriter = File.AppendText("logDev.txt")
            ' Write to the file:
            w.Write(vbCrLf & "Log Entry : ")
            w.WriteLine("{0} {1}", DateTime.Now.ToLongTimeString(), DateTime.Now.ToLongDateString())
            ' Write to the file:
            w.WriteLine("  :")
            w.WriteLine("  :{0}", logMessage)
            w.WriteLine("-------------------------------")
        End Using
    End Sub

    ''' <summary>
    ''' Clears the "Selecione" checkbox in every row of the grid held in rightcontrol. EndEdit and
    ''' CommitEdit push a cell still in edit into its value so the display matches. Any exception,
    ''' such as rightcontrol not being a grid or the column missing, is swallowed, and rows already
    ''' changed stay changed.
    ''' </summary>
    Private Sub DesmarcarTodosCheckboxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesmarcarTodosCheckboxToolStripMenuItem.Click
        Dim dg As DataGridView = rightcontrol
        Try
            For ic = 0 To dg.RowCount - 1
                dg.Rows(ic).Cells("Selecione").Value = False
            Next
            dg.EndEdit()
            dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the handler above that ticks every row's "Selecione" checkbox, with the same
    ''' commit steps and the same swallowed errors.
    ''' </summary>
    Private Sub MarcarTodosCheckboxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarcarTodosCheckboxToolStripMenuItem.Click
        Dim dg As DataGridView = rightcontrol
        Try
            For ic = 0 To dg.RowCount - 1
                dg.Rows(ic).Cells("Selecione").Value = True
            Next
            dg.EndEdit()
            dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tests the flags in a fixed order and the first one exactly equal to "True" wins, so with
    ''' both sqlclient and oracleclient set the result is "SQL". The comparison is case-sensitive
    ''' ("true" does not count), and with no flag set the result is "ODBC".
    ''' </summary>
    Public Function acha_conexao() As String
        Dim u = spath
        If INIRead(u, projeto, "sqlclient", "", False, False) = "True" Then
            Return "SQL"
        ElseIf INIRead(u, projeto, "oledb", "", False, False) = "True" Then
            Return "OLEDB"
        ElseIf INIRead(u, projeto, "mysqlclient", "", False, False) = "True" Then
            Return "MySQL"
        ElseIf INIRead(u, projeto, "postgreclient", "", False, False) = "True" Then
            Return "Postgre"
        ElseIf INIRead(u, projeto, "firebirdclient", "", False, False) = "True" Then
            Return "Firebird"
        ElseIf INIRead(u, projeto, "advantageclient", "", False, False) = "True" Then
            Return "Advantage"
        ElseIf INIRead(u, projeto, "hana", "", False, False) = "True" Then
            Return "hana"
        ElseIf INIRead(u, projeto, "oracleclient", "", False, False) = "True" Then
            Return "Oracle"
        Else
            Return "ODBC"
        End If

    End Function

    Private Sub showMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        tcheia(0)

    End Sub

    ''' <summary>
    ''' Adds a tab named by the user, defaulting to the current tab's text. A blank name, or one
    ''' existe reports, stops before anything changes.
    ''' </summary>
    Private Sub NovaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NovaToolStripMenuItem1.Click
        Dim novonome As String = InputBox(acha_idioma("Digite novo nome: ", Nothing, 0), "", tabp.Text)
        If Trim(novonome) <> "" Then
            If existe(novonome) Then Exit Sub
            ' With n pages already present, the new page will be number n+1, so its folder is
            ' TabPage(n+1). The config backup is made only when that folder is newly created.
            If Not System.IO.Directory.Exists(pastaprojeto & "\" & pasta & "\ini\TabPage" & Trim(CStr(TabControl1.TabPages.Count + 1))) Then
                System.IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\ini\TabPage" & Trim(CStr(TabControl1.TabPages.Count + 1)))
                File.Copy(pconfig(), pconfig() & "_bkp", True)
            End If

            ' After Add, the new page is at index Count-1, which every following line uses.
            ' vnometab and the INI keys are 1-based and use Count.
            TabControl1.TabPages.Add(novonome)
            vnometab(TabControl1.TabPages.Count) = novonome
            AddHandler TabControl1.TabPages(TabControl1.TabPages.Count - 1).DragEnter, New System.Windows.Forms.DragEventHandler(AddressOf TabPage1_DragEnter)
            AddHandler TabControl1.TabPages(TabControl1.TabPages.Count - 1).DragDrop, New System.Windows.Forms.DragEventHandler(AddressOf TabPage1_DragDrop)

            TabControl1.TabPages(TabControl1.TabPages.Count - 1).AllowDrop = True
            idioma(ContextMenuStrip5_tabp, gtela)
            TabControl1.TabPages(TabControl1.TabPages.Count - 1).Name = novonome
            TabControl1.TabPages(TabControl1.TabPages.Count - 1).ContextMenuStrip = ContextMenuStrip5_tabp


            TabControl1.TabPages(TabControl1.TabPages.Count - 1).BackColor = Color.White
            ' Example: with three pages before, the new one gives tabpages=4, tabpages4=name and
            ' tabpages4_backcolor=White.
            INIWrite(spath, projeto, "tabpages", Trim(TabControl1.TabPages.Count), False)
            INIWrite(spath, projeto, "tabpages" & Trim(TabControl1.TabPages.Count), novonome, False)
            INIWrite(spath, projeto, "tabpages" & Trim(TabControl1.TabPages.Count) & "_backcolor", "White", False)
            pnNavBar.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Renames tabp but stores the name under the selected page's 1-based key, so tabp is expected
    ''' to be the selected page. Blank names and names existe reports are ignored.
    ''' </summary>
    Private Sub RenomearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenomearToolStripMenuItem.Click
        Dim novonome As String = InputBox(acha_idioma("Digite novo nome: ", Nothing, 0), "", tabp.Text)
        If Trim(novonome) <> "" Then
            If existe(novonome) Then Exit Sub
            tabp.Text = novonome
            INIWrite(spath, projeto, "tabpages" & Trim(TabControl1.SelectedTabPageIndex + 1), novonome, False)
            vnometab(TabControl1.SelectedTabPageIndex + 1) = novonome
        End If
    End Sub

    ''' <summary>
    ''' Both timers are stopped first and le_timer runs after, whether or not the project dialog was
    ''' shown; the dialog itself appears only in "desenv" mode.
    ''' </summary>
    Private Sub ConfigurarToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ConfigurarToolStripMenuItem.Click
        Timer1.Enabled = False
        Timer2.Enabled = False
        If modo = "desenv" Then
            Dim f As New project
            f.ShowDialog()
        End If

        le_timer()
    End Sub

    Private Sub AtualizarToolStripMenuItem_Click(sender As Object, e As EventArgs)
        iniciando = False
        atualizar(True)
    End Sub

    ''' <summary>
    ''' Creates a date picker at (x, y) on tabp. The incremented cinuppe counter makes the name
    ''' unique, e.g. 4 becomes 5 and gives "calendario_5".
    ''' </summary>
    Private Sub criacalendario(x As Integer, y As Integer)
        Dim mydate1 As New DateTimePicker

        cinuppe = cinuppe + 1
        mydate1.Name = "calendario_" & Trim(CStr(cinuppe))
        mydate1.Width = 120
        mydate1.Format = DateTimePickerFormat.Short
        mydate1.Parent = tabp
        mydate1.Width = 120
        mydate1.Height = 18
        mydate1.Top = y
        mydate1.Left = x
        mydate1.Visible = True
        ' Looks for a panel one pixel up and left of the picker's corner. Reparenting happens
        ' before salva_calendario, so the parent name saved is the final one.
        Dim pp = panelUnder(mydate1.Left - 1, mydate1.Top - 1)
        posicComponenteDentroPanel(pp, mydate1)
        becomeSuperControl(mydate1)
        AddCommonHandlers(mydate1)

        idioma(Context_calendario, gtela)
        mydate1.ContextMenuStrip = Context_calendario

        salva_calendario(mydate1)
    End Sub

    ''' <summary>
    ''' Writes the control's parent name and width under a section named after the control in
    ''' vpathf(0); position is saved separately by SalvaPosicao. The control must already have a
    ''' parent.
    ''' </summary>
    Public Sub salva_calendario(xlabel As DateTimePicker)

        Dim narq As String = vpathf(0)

        INIWrite(narq, xlabel.Name, "parent", xlabel.Parent.Name, False)
        INIWrite(narq, xlabel.Name, "width", xlabel.Width, False)

        SalvaPosicao(xlabel)

    End Sub

    ''' <summary>
    ''' Stores the culture code and then calls idiomam right away; the English and Spanish handlers
    ''' follow the same pattern with "EN" and "es".
    ''' </summary>
    Private Sub PortuguêsToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        INIWrite(spath, projeto, "culture", "PT-BR", False)
        idiomam()
    End Sub

    Private Sub InglêsToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        INIWrite(spath, projeto, "culture", "EN", False)
        idiomam()
    End Sub

    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem21.Click
        ' Width, centring and a sizable border apply only while the filter is shown; after
        ' ShowDialog returns, the form is collapsed to zero size at a fixed spot.
        Form_tfiltro.Width = 632
        Form_tfiltro.StartPosition = FormStartPosition.CenterScreen
        Form_tfiltro.FormBorderStyle = FormBorderStyle.Sizable
        ' Mono: ShowDialog disables every open form, this one too (the start has shown it), leaves it
        ' under form1 (brought to the front since) and enables the forms again only when the dialog
        ' closes, which this one never does: it hides. While shown it is enabled and on top.
        Dim habilitafiltro As EventHandler = Sub()
                                       For Each f As Form In Application.OpenForms
                                           ' Example: while the filter is visible only it stays
                                           ' enabled; once it hides, every open form is enabled
                                           ' again.
                                           f.Enabled = f Is Form_tfiltro OrElse Not Form_tfiltro.Visible
                                       Next
                                       Form_tfiltro.TopMost = Form_tfiltro.Visible
                                   End Sub
        AddHandler Form_tfiltro.VisibleChanged, habilitafiltro
        Form_tfiltro.ShowDialog()
        ' Removed once ShowDialog returns so later visibility changes of the filter do not
        ' re-enable or disable forms.
        RemoveHandler Form_tfiltro.VisibleChanged, habilitafiltro
        Form_tfiltro.FormBorderStyle = FormBorderStyle.None

        Form_tfiltro.Width = 0
        Form_tfiltro.Height = 0
        Form_tfiltro.Top = 52
        Form_tfiltro.Left = 512
    End Sub

    ''' <summary>
    ''' Ensures the BATs and temp folders exist under pastaprojeto before anything else uses them.
    ''' </summary>
    Private Sub form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not System.IO.Directory.Exists(pastaprojeto & "\BATs") Then
            System.IO.Directory.CreateDirectory(pastaprojeto & "\BATs")
        End If

        If Not System.IO.Directory.Exists(pastaprojeto & "\temp") Then
            System.IO.Directory.CreateDirectory(pastaprojeto & "\temp")
        End If

    End Sub

    ''' <summary>
    ''' Pulls the navigation panel back inside the form after a drag. Example: width 1000, panel
    ''' width 201 and Left 850 is past 799, so Left becomes 799.5, rounded to even as 800. With
    ''' Height 600, Top is capped at 520, and a Top of 10 becomes 40.
    ''' </summary>
    Private Sub CorrectNavbarPosition()
        If pnNavBar.Left > (Width - pnNavBar.Width) Then
            pnNavBar.Left = (Width - pnNavBar.Width) / 2
        End If

        If pnNavBar.Top > (Height - 80) Then
            pnNavBar.Top = Height - 80
        End If

        If pnNavBar.Top < 30 Then
            pnNavBar.Top += 30
        End If
    End Sub

    Private Sub EspanholToolStripMenuItem_Click(sender As Object, e As EventArgs)
        INIWrite(spath, projeto, "culture", "es", False)
        idiomam()
    End Sub

    Private Sub EditarManualOnlineToolStripMenuItem_Click(sender As Object, e As EventArgs)
        form_ajuda.ShowDialog()
    End Sub

    Public Shared Function VerificaInstancia() As Boolean
        Dim pAtual As Process = Process.GetCurrentProcess()
        ' Matches by process name without extension; the path comparison below tells a copy of
        ' this same executable apart from a same-named program elsewhere.
        Dim pProcessos As Process() = Process.GetProcessesByName(pAtual.ProcessName)
        For i = 0 To pProcessos.Length - 1
            ' Returns True at the first other process with the same name whose main module path
            ' is this assembly's location. A process whose modules cannot be read (another user's)
            ' is skipped.
            Try
                If (pProcessos(i).Id <> pAtual.Id) AndAlso Reflection.Assembly.GetExecutingAssembly.Location.Replace("/", "\") = pProcessos(i).MainModule.FileName Then
                    Return True
                End If
            Catch ex As System.ComponentModel.Win32Exception
            End Try
        Next

        Return False

    End Function

    ''' <summary>
    ''' Records the pressed control so the context-menu handlers in this class know which chart or
    ''' grid to act on.
    ''' </summary>
    Private Sub MouseDownWithoutMove(sender As Object, e As MouseEventArgs)
        rightcontrol = sender
    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to the panel, which moves with the drag, so each move shifts it by
    ''' the distance from the grab point. Example: grabbed at (10,5), a move reported at (14,5) adds
    ''' 4 to Left.
    ''' </summary>
    Private Sub Navbar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        dragging = True
        beginX = e.X
        beginY = e.Y
    End Sub

    Private Sub Navbar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If dragging = True Then
            pnNavBar.Left += e.X - beginX
            pnNavBar.Top += e.Y - beginY

        End If
    End Sub

    ''' <summary>
    ''' Position is clamped by CorrectNavbarPosition before it is saved, so the stored NavbarLeft
    ''' and NavbarTop are the corrected values.
    ''' </summary>
    Private Sub Navbar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        dragging = False
        CorrectNavbarPosition()
        INIWrite(spath, projeto, "NavbarLeft", pnNavBar.Left, False)
        INIWrite(spath, projeto, "NavbarTop", pnNavBar.Top, False)
    End Sub

    ''' <summary>
    ''' Moves the control into panel, converting from the shared parent's coordinates to the
    ''' panel's. Example: panel at (100,50) sized 300x200 and control at (130,70) sized 120x18 fits,
    ''' so it ends at (30,20). If it pokes past the panel's right or bottom edge, it goes to (0,0)
    ''' when it fits at all; otherwise a message is shown and it stays on its old parent.
    ''' </summary>
    Private Sub posicComponenteDentroPanel(panel As Windows.Forms.Panel, control As Windows.Forms.Control)
        If panel Is Nothing Then Return

        If panel.Left + panel.Width < control.Left + control.Width Or panel.Top + panel.Height < control.Top + control.Height Then
            If panel.Width < control.Width Or panel.Height < control.Height Then
                MessageBox.Show(acha_idioma("O componente é maior que o panel", Nothing, 0))
                Return
            End If
            control.Parent = panel
            control.Left = 0
            control.Top = 0
        Else
            control.Parent = panel
            control.Left -= panel.Left
            control.Top -= panel.Top
        End If
    End Sub

    Private Sub mExibirTelaInteira_Click_1(sender As Object, e As EventArgs)
        tcheia(1)
    End Sub

    ''' <summary>
    ''' Each line of grupos.ini names a group whose own .ini file holds, on its first line,
    ''' comma-separated tab names. The first group listing the current tab's text makes every listed
    ''' tab that acha_tabi finds (index zero or more) visible. Example: the line "A, B" with the
    ''' current tab "B" shows both A and B.
    ''' </summary>
    Private Sub ExpandirGrupoAbasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExpandirGrupoAbasToolStripMenuItem.Click
        Dim tbatual = tabp.Text
        Dim vnarq = pastaprojeto & "\" & pasta & "\grupos.ini"
        If File.Exists(vnarq) Then
            Dim sr As New StreamReader(vnarq)
            While sr.Peek <> -1
                Dim line As String = sr.ReadLine()
                Dim vnarq2 = pastaprojeto & "\" & pasta & "\" & line & ".ini"
                If File.Exists(vnarq2) Then
                    Dim sr2 As New StreamReader(vnarq2)
                    Dim line2 As String = sr2.ReadLine()
                    sr2.Close()
                    Dim encontrou As Boolean = False
                    Dim s() As String = Split(line2, ",")
                    For i = 0 To UBound(s)
                        If Trim(s(i)) = Trim(tbatual) Then
                            encontrou = True
                            Exit For
                        End If
                    Next

                    If encontrou Then
                        For i = 0 To UBound(s)
                            Dim x = acha_tabi(s(i).ToString)
                            If x >= 0 Then
                                TabControl1.TabPages(x).PageVisible = True
                            End If
                        Next
                        ' Exit While leaves the loop but still reaches sr.Close below.
                        Exit While
                    End If

                End If

            End While
            sr.Close()

        End If
    End Sub
End Class
