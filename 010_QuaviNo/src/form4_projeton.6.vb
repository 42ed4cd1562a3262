' Handles events for a project settings form. Checkboxes show or hide menu items on form1, and the
' form can start a blank project or save one, then either restart the program or close form1. The
' "save as" handler clones the current project under a new internal name: tab-page INI files, BI
' cube folders named in each layout.ini, templates, the config INI, data sources, TXTs and
' scenarios. It ends by adding a panel for the new project to menubi_config.ini. Shared variables
' projeto, pasta, pastaprojeto and isweb carry state between handlers, and "save as" switches
' projeto and pasta to the new name only while it copies.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Environment
Imports System.IO
Imports DevExpress.Utils.Drawing.FastPaint
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraEditors
Imports ActiveQueryBuilder.Core
Imports ActiveQueryBuilder.Core.QueryTransformer
Imports ActiveQueryBuilder.View
Imports ActiveQueryBuilder.View.DatabaseSchemaView
Imports ActiveQueryBuilder.View.QueryView
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraCharts
Imports System.Drawing.Imaging
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.Spreadsheet.Forms
Imports DevExpress.XtraScheduler.Services
Imports DevExpress.XtraRichEdit.Fields

Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged
        ' The holiday list is read only when both combo boxes have text, from the key
        ' feriados_<ComboBox6>_<ComboBox7> in the current project's section of spath1; for example
        ' "SP" and "2024" read key feriados_SP_2024. If either combo box is blank, TextBox29 keeps
        ' its old value.
        If Trim(ComboBox6.Text) <> "" And Trim(ComboBox7.Text) <> "" Then TextBox29.Text = Trim(INIRead(spath1, projeto, "feriados_" & Trim(ComboBox6.Text) & "_" & Trim(ComboBox7.Text), "", False, False))
    End Sub

    Private Sub CheckBox22_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox22.CheckedChanged
        ' The table-editing menu item on form1 follows this checkbox directly, so checked means
        ' visible.
        form1.EditarTabelaToolStripMenuItem.Visible = CheckBox22.Checked
    End Sub

    Private Sub CheckBox23_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox23.CheckedChanged
        ' This checkbox works the other way round: checked hides both the update menu item and its
        ' combo box on form1.
        form1.AtualizarEmToolStripMenuItem.Visible = Not CheckBox23.Checked
        form1.ToolStripComboBox1.Visible = Not CheckBox23.Checked
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub NovoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NovoToolStripMenuItem1.Click
        novo()
    End Sub

    ''' <summary>
    ''' Clears the name, description and query-related fields and enables TextBox1 for the new name.
    ''' TabControl1 stays disabled until the project is saved.
    ''' </summary>
    Sub novo()
        TextBox1.Enabled = True
        TabControl1.Enabled = False
        TextBox1.Text = ""
        TextBox5.Text = ""
        TextBox4.Text = ""
        TextBox1.Focus()
        TextBox8.Text = ""
        TextBox14.Text = ""
        TextBox20.Text = ""
        TextBox21.Text = ""
        TextBox22.Text = ""
        ' Only when vmenu is False, isweb is set from the user's answer.
        If Not vmenu Then isweb = (MsgBox(acha_idioma("O novo Projeto é para usar o BI Cubo?", Nothing, 0), vbYesNo) = vbYes)

    End Sub

    ''' <summary>
    ''' Saves with the plain save, after checking the project name and that the day-count and query
    ''' fields are not both filled.
    ''' </summary>
    Private Sub SalvarNormalToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles SalvarNormalToolStripMenuItem.Click
        If Trim(TextBox1.Text) = "" Then
            MessageBox.Show(Form.ActiveForm, "Nome de projeto inválido!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If

        ' A save is refused when both TextBox8 and TextBox5 hold text. Exactly one of them, or
        ' neither, may be filled.
        If Trim(TextBox8.Text) <> "" And Trim(TextBox5.Text) <> "" Then
            MessageBox.Show(Form.ActiveForm, "Selecione ou QTD de dias, ou Query!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If
        ' salvar reports success as a Boolean. On False this handler just stops, and salvar is
        ' expected to have shown its own message.
        If Not salvar() Then Exit Sub
    End Sub

    Private Sub SalvarComoToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles SalvarComoToolStripMenuItem1.Click
        Dim projetoantigo, capt, oldfile, disfile, projeto1, pasta1, x() As String
        Dim i, itab As Integer
        projetoantigo = projeto
        Dim novoprojeto = InputBox("Novo projeto (nome interno, sem espacos e acentos):")
        If Trim(novoprojeto) = "" Then
            MessageBox.Show(Form.ActiveForm, "Nome inválido. Projeto não foi salvo.")
            Exit Sub
        End If
        If Trim(novoprojeto) = Trim(projeto) Then
            MessageBox.Show(Form.ActiveForm, "Nome inválido. Projeto não pode ter o mesmo nome do projeto atual!")
            Exit Sub
        End If

        ' Each character must be an ASCII letter, a digit, an underscore or a hyphen. For example
        ' "vendas_2" passes, but "vendas 2" stops at the space and "ação" stops at "ç", before any
        ' file is touched.
        For i = 1 To Len(novoprojeto)
            If (Asc(Mid(novoprojeto, i, 1)) >= Asc("a") And Asc(Mid(novoprojeto, i, 1)) <= Asc("z")) Or (Asc(Mid(novoprojeto, i, 1)) >= Asc("A") And Asc(Mid(novoprojeto, i, 1)) <= Asc("Z")) Or (Mid(novoprojeto, i, 1) = "_") Or Mid(novoprojeto, i, 1) = "-" Or (Asc(Mid(novoprojeto, i, 1)) >= Asc("0") And Asc(Mid(novoprojeto, i, 1)) <= Asc("9")) Then
            Else
                MessageBox.Show(Form.ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' A clash with an existing project folder or config file is rejected before anything is
        ' created.
        If Directory.Exists(pastaprojeto & "\" & novoprojeto) Then
            MessageBox.Show(Form.ActiveForm, "Projeto já existe na pasta: " & pastaprojeto & "\" & novoprojeto & " e não pode ser criado!")
            Exit Sub
        End If
        disfile = pastaprojeto & "\Configs\config_" & novoprojeto & ".ini"
        If File.Exists(disfile) Then
            MessageBox.Show(Form.ActiveForm, "Config do projeto já existe. Projeto não pode ser criado!")
            Exit Sub
        End If
        Dim posis, posid As Integer
        posid = 0
        ' Scans panel0 through panel500 of the BI menu. posid ends as the highest index with a
        ' non-blank modulo: if panels 1, 2 and 7 are filled, posid is 7 and the new entry becomes
        ' panel8. If none is filled, posid stays 0 and the entry becomes panel1.
        For posis = 0 To 500
            Dim bi As String = INIRead(pastaprojeto & "\configs\menubi_config.ini", "panel" & Trim(posis), "modulo", "", False, False)
            If Trim(bi) <> "" Then
                posid = posis
            End If
            ' A menu module already using the new name aborts the copy, so two menu panels cannot
            ' point to one project.
            If Trim(bi) = Trim(novoprojeto) Then
                MsgBox("Nome de projeto já existente!")
                Exit Sub
            End If
        Next
        ' The current isweb flag is stored under the old project's section of sPath before the
        ' copy starts.
        INIWrite(sPath, projeto, "isweb", isweb, False)
        capt = ""
        ' A blank caption, which includes pressing Cancel, leaves the handler. At that point only
        ' the isweb write above has changed anything on disk.
        Do While capt = ""
            capt = InputBox("Nome do projeto:", "", TextBox4.Text)
            If Trim(capt) = "" Then Exit Sub
        Loop
        ' projeto and pasta hold the new name while the copy runs and are set back to projetoantigo at
        ' the end.
        projeto = novoprojeto
        pasta = projeto
        oldfile = pastaprojeto & "\Configs\config_" & projetoantigo & ".ini"
        ' tabpages is the number of tab pages in the old config. Val of a blank value is 0, so the
        ' loop below copies nothing.
        Dim tpags As String = INIRead(oldfile, projetoantigo, "tabpages", "", False, False)
        Directory.CreateDirectory(pastaprojeto & "\" & pasta)
        Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\ini")
        For itab = 1 To Val(tpags)
            ' Only tab pages that have a layout.ini are copied. The others get no folder in the
            ' new project.
            If File.Exists(pastaprojeto & "\" & projetoantigo & "\ini\TabPage" & Trim(itab) & "\layout.ini") Then
                Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\ini\TabPage" & Trim(itab))
                Dim configDirectory = pastaprojeto & "\" & projetoantigo & "\ini\TabPage" & Trim(itab)
                For Each configFile In Directory.GetFiles(configDirectory)
                    Try
                        ' Each copy goes into the new project's TabPage folder, with the old name
                        ' in the file name replaced by the new one. Copy errors such as an
                        ' existing target are ignored.
                        File.Copy(configFile, pastaprojeto & "\" & pasta & "\ini\TabPage" & Trim(itab) & "\" & Path.GetFileName(configFile).Replace(projetoantigo, projeto))
                    Catch ex As Exception
                    End Try
                Next
                Try
                    Dim bioldfile, binewfile As String
                    ' Both paths point into the new project's TabPage folder, which the loop above
                    ' has just filled with the renamed copies.
                    bioldfile = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(itab) & "\" & projetoantigo & ".xml"
                    binewfile = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(itab) & "\" & projeto & ".xml"
                    If File.Exists(bioldfile) Then
                        File.Copy(bioldfile, binewfile, True)
                    End If
                Catch ex As Exception

                End Try
                Try
                    Dim cenariooldfile, cenarionewfile As String
                    cenariooldfile = pastaprojeto & "\cenarios\" & projetoantigo
                    cenarionewfile = pastaprojeto & "\cenarios\" & projeto
                    If File.Exists(cenariooldfile) Then
                        File.Copy(cenariooldfile, cenarionewfile, True)
                    End If
                Catch ex As Exception

                End Try
                Try
                    disfile = pastaprojeto & "\" & projetoantigo & "\ini\TabPage" & Trim(itab) & "\layout.ini"
                    ' Searches layout.ini for "nomeinterno" lines, which name a BI cube folder
                    ' under pastaprojeto\BI.
                    Dim sdis As Object = File.ReadAllLines(disfile)
                    Dim posit As Integer = -1
                    For i = 0 To UBound(sdis)
                        Dim z As Integer = InStr(sdis(i), "nomeinterno")
                        If z > 0 Then
                            ' z + 12 skips the 11 letters of "nomeinterno" and the "=" after them.
                            ' For the line "nomeinterno=vendas_Tabpage1", z is 1 and niname is
                            ' "vendas_Tabpage1".
                            Dim niname As String = Mid(sdis(i), z + 12)
                            If Trim(niname) <> "" Then
                                ' The old BI folder is pastaprojeto\BI\<value>. The layout line is
                                ' then rewritten in lower case so its value becomes the cube's
                                ' name with the old project name replaced by the new one (a cube
                                ' is made as <project>_TabpageN), else the new project name, and
                                ' the files are copied into a folder of that name.
                                Dim bioldfolder As String = Replace(pastaprojeto & "\BI\" & sdis(i), "nomeinterno=", "")
                                Dim nomeBI As String = Replace(sdis(i), "nomeinterno=", "")
                                ' Example: with old project "vendas" and new project "compras",
                                ' "vendas_Tabpage1" becomes "compras_tabpage1". A cube name
                                ' without the old project name becomes just "compras".
                                Dim novoBI As String = If(InStr(LCase(nomeBI), LCase(projetoantigo)) > 0, Replace(LCase(nomeBI), LCase(projetoantigo), projeto), projeto)
                                sdis(i) = Replace(LCase(sdis(i)), LCase(nomeBI), novoBI)
                                Dim binewpath As String = Replace(pastaprojeto & "\BI\" & sdis(i), "nomeinterno=", "")
                                Directory.CreateDirectory(binewpath)
                                For Each configFile1 In Directory.GetFiles(bioldfolder)
                                    Try
                                        File.Copy(configFile1, binewpath & "\" & Path.GetFileName(configFile1).Replace(nomeBI, novoBI))
                                    Catch ex As Exception
                                    End Try
                                Next
                                ' posit records that some line was rewritten. The layout is
                                ' written to the new project only when at least one cube line was
                                ' found.
                                posit = i
                            End If
                        End If
                    Next
                    If posit >= 0 Then
                        disfile = pastaprojeto & "\" & projeto & "\ini\TabPage" & Trim(itab) & "\layout.ini"
                        File.WriteAllLines(disfile, sdis)
                    End If
                Catch ex As Exception
                    ' Any failure while reading the layout or copying the cube shows this message,
                    ' and the loop goes on with the next tab page.
                    MsgBox(acha_idioma("Erro ao copiar BI, clique para prosseguir...", Nothing, 0))
                End Try
            End If
        Next
        Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\Templates")
        For Each configFile1 In If(Directory.Exists(pastaprojeto & "\" & projetoantigo & "\Templates"), Directory.GetFiles(pastaprojeto & "\" & projetoantigo & "\Templates"), New String() {})
            ' This copy has no Try, so an existing target ends the handler with an exception. A
            ' missing Templates folder gives an empty list.
            File.Copy(configFile1, pastaprojeto & "\" & pasta & "\Templates\" & Path.GetFileName(configFile1).Replace(projetoantigo, projeto))
        Next
        File.Copy(pastaprojeto & "\Configs\config_" & projetoantigo & ".ini", pastaprojeto & "\Configs\config_" & pasta & ".ini", True)
        x = System.IO.File.ReadAllLines(pastaprojeto & "\Configs\config_" & projeto & ".ini", Encoding.Default)
        x(0) = "[" & projeto & "]"
        System.IO.File.WriteAllLines(pastaprojeto & "\Configs\config_" & projeto & ".ini", x, Encoding.Default)

        ' pasta equals projeto here, so pasta1 names the same new config file, and it is written
        ' again from the old config's lines with the header replaced.
        projeto1 = pastaprojeto & "\Configs\config_" & projetoantigo & ".ini"
        pasta1 = pastaprojeto & "\Configs\config_" & pasta & ".ini"
        Dim projetoa = File.ReadAllLines(projeto1, Encoding.Default)
        projetoa(0) = "[" & pasta & "]"
        File.WriteAllLines(pasta1, projetoa, Encoding.Default)
        ' The caption goes into the new config only after the header rewrite. The key is then
        ' found under the new section name.
        INIWrite(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "caption", capt, False)
        ' Data sources and TXTs are copied unconditionally, but scenarios are copied only when the
        ' old project has a scenarios folder.
        If Not Directory.Exists(pastaprojeto & "\Datasources\" & pasta) Then Directory.CreateDirectory(pastaprojeto & "\Datasources\" & pasta)
        form1.CopyDirectory(pastaprojeto & "\Datasources\" & projetoantigo, pastaprojeto & "\Datasources\" & projeto, False, False)
        If Not Directory.Exists(pastaprojeto & "\TXTs\" & pasta) Then Directory.CreateDirectory(pastaprojeto & "\TXTs\" & pasta)
        form1.CopyDirectory(pastaprojeto & "\TXTs\" & projetoantigo, pastaprojeto & "\TXTs\" & projeto, False, False)
        If Directory.Exists(pastaprojeto & "\cenarios\" & projetoantigo) Then
            If Not Directory.Exists(pastaprojeto & "\cenarios\" & pasta) Then Directory.CreateDirectory(pastaprojeto & "\cenarios\" & pasta)
            form1.CopyDirectory(pastaprojeto & "\cenarios\" & projetoantigo, pastaprojeto & "\cenarios\" & projeto, False, False)
        End If
        disfile = pastaprojeto & "\configs\menubi_config.ini"
        ' The new menu panel is posid + 1, the slot just after the highest filled panel found in
        ' the scan above.
        Dim panel = "panel" & Trim(posid + 1)
        grava_log("menu", panel, "", "")
        Dim oldfile2a As String = pastaprojeto & "\configs\config1.ini"
        ' The panel image defaults to imagem_padrao from config1.ini, or logonovo.bmp when that
        ' key is missing, and is stored as a full path under the program's images folder.
        Dim image As String = INIRead(oldfile2a, "Section", "imagem_padrao", "logonovo.bmp", False, False)
        INIWrite(disfile, panel, "image", Application.StartupPath & "\images\" & image, False)
        INIWrite(disfile, panel, "titulo", capt, False)
        INIWrite(disfile, panel, "produto", "Dashboard", False)
        ' modulo stores the new internal name, which is the value the duplicate scan checks the
        ' next time a project is saved under a new name.
        INIWrite(disfile, panel, "modulo", projeto, False)
        TextBox1.Text = projeto
        MessageBox.Show(Form.ActiveForm, "Projeto novo criado. Voce deve FECHAR e abrir com o novo nome!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' projeto and pasta go back to the old project, so the open form keeps working on it. The
        ' new project is used only after the program is reopened, as the message above says.
        projeto = projetoantigo
        pasta = projeto

    End Sub

    Private Sub SalvarEReiniciarToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles SalvarEReiniciarToolStripMenuItem.Click
        If Trim(TextBox1.Text) = "" Then
            MessageBox.Show(Form.ActiveForm, "Nome de projeto inválido!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If
        ' The restart is offered only after salvar succeeds.
        If Not salvar() Then Exit Sub

        If MessageBox.Show(Form.ActiveForm, "Deseja reiniciar o sistema?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Starts quavino.exe again from pastaprojeto with the same command-line arguments,
            ' then closes form1. End stops this process, so only the new instance keeps running.
            Dim Run_win As New Process
            Run_win.StartInfo.WorkingDirectory = pastaprojeto
            Run_win.StartInfo.Arguments = Microsoft.VisualBasic.Command()
            Run_win.StartInfo.FileName = "quavino.exe"
            Run_win.Start()
            form1.Close()
            End
        End If
    End Sub

    Private Sub CheckBox24_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox24.CheckedChanged
        ' Checking the box hides the manual menu item on form1, and clearing it shows the item
        ' again.
        If CheckBox24.Checked Then
            form1.ManualToolStripMenuItem.Visible = False
        Else
            form1.ManualToolStripMenuItem.Visible = True
        End If
    End Sub

    Private Sub CheckBox47_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox47.CheckedChanged
        ' Checking the box hides the zoom menu item on form1, and clearing it shows the item
        ' again.
        If CheckBox47.Checked Then
            form1.zoomToolStripMenuItem24.Visible = False
        Else
            form1.zoomToolStripMenuItem24.Visible = True
        End If
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' form1 closes only after a successful save.
        If Not salvar() Then Exit Sub
        form1.Close()
    End Sub


    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            ' Setting FileName to "*.ico" starts the dialog with that pattern in the file name
            ' box.
            Open1.FileName = "*.ico"
            If Open1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName
                Try
                    ' The chosen icon is copied to images\<projeto>.ico, replacing any earlier
                    ' one, and errors in the preview or the copy are ignored here.
                    PictureBox3.Load(Open1.FileName)
                    File.Copy(Open1.FileName, pastaprojeto & "\images\" & projeto & ".ico", True)
                Catch ex As Exception
                End Try
                ' The icon is loaded from the copied file, not from the chosen one. If the copy
                ' failed and no earlier icon exists, the outer Catch shows the error message, and
                ' form1, its tray icon and this form keep their icons.
                Dim icon As New Drawing.Icon(pastaprojeto & "\images\" & projeto & ".ico")
                form1.Icon = icon
                form1.NotifyIcon1.Icon = icon
                Me.Icon = icon
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged
        ' CheckBox6 and CheckBox7 exclude each other. Checking one clears the other, and clearing
        ' one never checks the other. Setting Checked to False fires the other handler, which does
        ' nothing for an unchecked box, so the two handlers do not loop.
        If CheckBox6.Checked Then
            CheckBox7.Checked = False
        End If
    End Sub

    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged
        If CheckBox7.Checked Then
            CheckBox6.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' These three handlers pass font, background color and text color choices on to form1's
    ''' appearance routines.
    ''' </summary>
    Private Sub FonteToolStripMenuItem_Click(sender As Object, e As EventArgs)
        form1.qaparencia()
    End Sub

    Private Sub CorFundoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        form1.qaparenciaf()
    End Sub

    Private Sub CorLetrasToolStripMenuItem_Click(sender As Object, e As EventArgs)
        form1.qaparencial()
    End Sub

End Class
