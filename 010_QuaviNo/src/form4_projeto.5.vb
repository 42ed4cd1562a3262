' Project settings form logic: menu handlers clear the fields for a new project, save through
' salvar (optionally restarting or closing the main form), and clone the current project under a
' new name. Check box handlers show or hide menu items and a nav bar group on form1 as soon as
' they change. The clone path validates the new internal name, then copies tab page INI folders,
' BI cube folders, templates, the config INI, and datasource, TXT and scenario folders, and adds a
' panel entry to menubi_config.ini. While copying it switches the shared globals projeto and pasta
' to the new name, so the path-building code in between depends on them, and it sets them back to
' the old name at the end.
Imports DevExpress.XtraCharts.Native
Imports DevExpress.Utils.About
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Wizard
Imports System.Xml
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraPrinting
Imports System.Text
Imports QuaviNo.form1
Imports DevExpress.DataAccess.Json
Imports Newtonsoft.Json
Imports DevExpress.XtraPivotGrid
Imports DevExpress.PivotGrid.QueryMode
Imports DevExpress.XtraNavBar
Imports System.Drawing.Imaging
Imports Ionic.Zip
Imports DevExpress.XtraScheduler
Imports QuaviNo.Module1
Imports DevExpress.Dashboard.Printing
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D

Partial Public Class form4_projeto
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' INI file path read by the holiday lookup in ComboBox7_SelectedIndexChanged; it must hold a
    ''' path before that event fires.
    ''' </summary>
    Dim spath1 As String
  
  
    Private Sub DataSourcesDashboardToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Form_datasource.ShowDialog()

    End Sub

    ''' <summary>
    ''' Fills TextBox29 only when both combos have non-blank text. With ComboBox6 "A" and ComboBox7
    ''' "B" it reads key "feriados_A_B" from section projeto of spath1, trimmed.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        If Trim(ComboBox6.Text) <> "" And Trim(ComboBox7.Text) <> "" Then
            TextBox29.Text = Trim(INIRead(spath1, projeto, "feriados_" & Trim(ComboBox6.Text) & "_" & Trim(ComboBox7.Text)))
        End If
    End Sub

   

    ''' <summary>
    ''' Ticking the box shows form1's table edit menu item; unticking hides it.
    ''' </summary>
    Private Sub CheckBox22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox22.CheckedChanged
        form1.EditarTabelaToolStripMenuItem.Visible = CheckBox22.Checked
    End Sub

    ''' <summary>
    ''' Inverted: ticking hides both the refresh menu item and its combo on form1.
    ''' </summary>
    Private Sub CheckBox23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox23.CheckedChanged
        form1.AtualizarEmToolStripMenuItem.Visible = Not CheckBox23.Checked
        form1.ToolStripComboBox1.Visible = Not CheckBox23.Checked
    End Sub
   
    Private Sub SairToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub NovoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovoToolStripMenuItem1.Click
        novo()
    End Sub
    ''' <summary>
    ''' Clears the name, query and day fields, enables the name box and disables the tab control.
    ''' isweb is only asked when vmenu is False; otherwise it keeps its current value.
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

        ' isweb is set from the answer here, True for Yes and False for No.
        If Not vmenu Then
            If MsgBox(acha_idioma("O novo Projeto é para usar o BI Cubo?"), vbYesNo) = vbYes Then
                isweb = True
            Else
                isweb = False
            End If
        End If


    End Sub

    ''' <summary>
    ''' Saving needs a non-blank name and at most one of TextBox8 and TextBox5, since the message
    ''' treats them as a choice between a day count and a query. Focus returns to the name box in
    ''' both error cases.
    ''' </summary>
    Private Sub SalvarNormalToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarNormalToolStripMenuItem.Click
     
        If Trim(TextBox1.Text) = "" Then
            MessageBox.Show(Form.ActiveForm, "Nome de projeto inválido!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If

        If Trim(TextBox8.Text) <> "" And Trim(TextBox5.Text) <> "" Then
            MessageBox.Show(Form.ActiveForm, "Selecione ou QTD de dias, ou Query!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If

        If salvar() = False Then
            Exit Sub
        End If

    End Sub

    Private Sub SalvarComoToolStripMenuItem1_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles SalvarComoToolStripMenuItem1.Click

        Dim spath5 As String
        Dim spath6 As String
        Dim destino As String
        ' anterior keeps the current project name so the globals can be switched to the new name
        ' for path building and restored afterwards.
        Dim filesConfig(), anterior As String
        Dim caminho_logo_relativo As String, caminho_logo_absoluto As String
        Dim aux As String, panel As String, spath4 As String
        Dim spath As String, spath2 As String
        Dim X As Integer
        anterior = projeto

        destino = Microsoft.VisualBasic.InputBox("Novo projeto (nome interno, sem espacos e acentos):")

        If Trim(destino) = "" Then
            MessageBox.Show(Form.ActiveForm, "Nome inválido. Projeto não foi salvo.")
            Exit Sub
        End If
        If Trim(destino) = Trim(projeto) Then
            MessageBox.Show(Form.ActiveForm, "Nome inválido. Projeto não pode ter o mesmo nome do projeto atual!")
            Exit Sub
        End If

        ' Only ASCII letters (65-90, 97-122), digits (48-57), underscore and hyphen pass. For
        ' "vendas 2" the loop stops at the space (code 32), shows the warning and returns before
        ' anything is written.
        For i = 1 To Len(destino)
            If (Asc(Mid(destino, i, 1)) >= 97 And Asc(Mid(destino, i, 1)) <= 122) Or (Asc(Mid(destino, i, 1)) >= 65 And Asc(Mid(destino, i, 1)) <= 90) Or Mid(destino, i, 1) = "_" Or Mid(destino, i, 1) = "-" Or (Asc(Mid(destino, i, 1)) >= 48 And Asc(Mid(destino, i, 1)) <= 57) Then

            Else
                MessageBox.Show(Form.ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

        Next


        ' Nothing has been written to disk yet. An existing project folder or config file, or a
        ' menu panel that already uses the name, stops the handler before any copy starts.
        If Directory.Exists(form1.pastaprojeto & "\" & destino) Then
            MessageBox.Show(Form.ActiveForm, "Projeto já existe na pasta: " & form1.pastaprojeto & "\" & destino & " e não pode ser criado!")
            Exit Sub
        End If


        spath6 = form1.pastaprojeto & "\Configs\config_" & destino & ".ini"

        If System.IO.File.Exists(spath6) = True Then
            MessageBox.Show(Form.ActiveForm, "Config do projeto já existe. Projeto não pode ser criado!")
            Exit Sub
        End If
        ' X ends as the highest panel index from 0 to 200 whose modulo key is non-blank. If panels
        ' 0, 1 and 5 have one, X is 5 and the new panel is written as panel6. If none has one, X
        ' stays 0 and panel1 is used.
        X = 0
        spath = form1.pastaprojeto & "\configs\menubi_config.ini"

        For T = 0 To 200

            aux = INIRead(spath, "panel" & Trim(T), "modulo")

            If Trim(aux) <> "" Then
                X = T
            End If

            ' A panel whose modulo already equals the new name stops the handler, still before any
            ' write.
            If Trim(aux) = Trim(destino) Then
                MsgBox("Nome de projeto já existente!")
                Exit Sub
            End If

        Next T

        ' The first write to disk: the current isweb value is stored under the old project's
        ' section, before the display name prompt can cancel.
        INIWrite(form1.sPath, anterior, "isweb", isweb)

        Dim destinot = ""
        ' The prompt defaults to TextBox4's text. A blank or cancelled answer leaves the handler,
        ' so the loop body runs at most once.
        While destinot = ""
            destinot = Microsoft.VisualBasic.InputBox("Nome do projeto:", , TextBox4.Text)
            If Trim(destinot) = "" Then
                Exit Sub
            End If

        End While
        ' From here to the end, projeto and pasta both hold the new name; every target path below
        ' is built from them.
        projeto = destino
        pasta = projeto

        spath4 = form1.pastaprojeto & "\Configs\config_" & anterior & ".ini"
        ' tabpages in the old config gives the page count. Val of a blank value is 0, so no tab
        ' page is copied then.
        aux = INIRead(spath4, anterior, "tabpages")

        Directory.CreateDirectory(form1.pastaprojeto & "\" & pasta)
        Directory.CreateDirectory(form1.pastaprojeto & "\" & pasta & "\ini")

        For T As Integer = 1 To Val(aux)

            ' Only tab pages that have a layout.ini in the old project are created and copied in
            ' the new one.
            If System.IO.File.Exists(form1.pastaprojeto & "\" & anterior & "\ini\TabPage" & Trim(T) & "\layout.ini") Then


                Directory.CreateDirectory(form1.pastaprojeto & "\" & pasta & "\ini\TabPage" & Trim(T))

                filesConfig = Directory.GetFiles(form1.pastaprojeto & "\" & anterior & "\ini\TabPage" & Trim(T))

                For Each fileConfig In filesConfig

                    Try
                        ' The target is the same tab page folder of the new project, with the old
                        ' name replaced by the new one in the file name. A file that cannot be
                        ' copied is skipped and the loop goes on.
                        File.Copy(fileConfig, form1.pastaprojeto & "\" & pasta & "\ini\TabPage" & Trim(T) & "\" & Path.GetFileName(fileConfig).Replace(anterior, projeto))
                    Catch ex As Exception

                    End Try

                Next

                Try

                    ' If a file named after the old project exists in the new tab folder, it is
                    ' copied beside itself under the new name, overwriting.
                    Dim i1 = form1.pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(T) & "\" & anterior & ".xml"
                    Dim i2 = form1.pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(T) & "\" & projeto & ".xml"

                    If System.IO.File.Exists(i1) Then

                        System.IO.File.Copy(i1, i2, True)

                    End If


                Catch ex As Exception

                End Try

                Try

                    ' A file (not a folder) at cenarios\<old name> is copied to cenarios\<new
                    ' name>. This repeats with overwrite for each copied tab page.
                    Dim i1 = form1.pastaprojeto & "\cenarios\" & anterior
                    Dim i2 = form1.pastaprojeto & "\cenarios\" & projeto

                    If System.IO.File.Exists(i1) Then
                        System.IO.File.Copy(i1, i2, True)
                    End If


                Catch ex As Exception

                End Try


                'ver se projeto possui BI
                Try
                    Dim arquivoLayout As String
                    arquivoLayout = form1.pastaprojeto & "\" & anterior & "\ini\TabPage" & Trim(T) & "\layout.ini"
                    Dim input As Object
                    input = File.ReadAllLines(arquivoLayout)
                    Dim pos As Integer = -1
                    For i = 0 To UBound(input)

                        ' Mid from inst+12 skips the 12 characters of "nomeinterno=", so bi is the
                        ' cube name, and only a non-blank one is copied.
                        Dim inst = InStr(input(i), "nomeinterno")
                        If inst > 0 Then
                            Dim bi As String = Mid(input(i), inst + 12)
                            If Trim(bi) <> "" Then


                                ' bioldfolder is the old BI folder and binewpath is the new one,
                                ' named as the cube with the old project name replaced by the new
                                ' one (a cube is made as <project>_TabpageN), else after the new
                                ' project. Its files are copied into binewpath with the old BI name
                                ' replaced in their file names.
                                Dim bioldfolder = Replace(form1.pastaprojeto & "\BI\" & input(i), "nomeinterno=", "")
                                Dim nomeBI = Replace(input(i), "nomeinterno=", "")
                                ' Example: old "vendas", new "lojas", line
                                ' "nomeinterno=vendas_TabPage1". nomeBI is "vendas_TabPage1",
                                ' novoBI "lojas_tabpage1", and the line becomes
                                ' "nomeinterno=lojas_tabpage1". The whole line is lowercased. A
                                ' cube name that does not contain the old name becomes just the
                                ' new project name.
                                Dim novoBI As String = If(InStr(LCase(nomeBI), LCase(anterior)) > 0, Replace(LCase(nomeBI), LCase(anterior), projeto), projeto)
                                input(i) = Replace(LCase(input(i)), LCase(nomeBI), novoBI)
                                Dim binewpath = form1.pastaprojeto & "\BI\" & Replace(input(i), "nomeinterno=", "")
                                Directory.CreateDirectory(binewpath)

                                'fazer aqui a cópia de pasta
                                Dim filesBI = Directory.GetFiles(bioldfolder)

                                For Each fileBI In filesBI

                                    Try
                                        ' Replace here is case-sensitive and uses the original
                                        ' casing of nomeBI. A file that fails to copy is skipped.
                                        File.Copy(fileBI, binewpath & "\" & Path.GetFileName(fileBI).Replace(nomeBI, novoBI))
                                    Catch ex As Exception

                                    End Try

                                Next

                                ' pos marks that at least one BI line was rewritten, so the
                                ' changed layout must be saved.
                                pos = i


                            End If

                        End If

                    Next

                    If pos >= 0 Then
                        Dim spath4F = form1.pastaprojeto & "\" & projeto & "\ini\TabPage" & Trim(T) & "\layout.ini"

                        ' Overwrites the layout.ini copied a moment earlier with the lines whose
                        ' cube name was changed.
                        System.IO.File.WriteAllLines(spath4F, input)
                    End If

                Catch ex As Exception
                    ' Any error in the BI step shows this message and the loop goes on with the
                    ' next tab page; the rest of the copy still runs.
                    MsgBox(acha_idioma("Erro ao copiar BI, clique para prosseguir..."))
                End Try



            End If
        Next


        Directory.CreateDirectory(form1.pastaprojeto & "\" & pasta & "\Templates")


        ' No Try here: the old project's Templates folder must exist, and a file that fails to
        ' copy ends the handler with projeto and pasta still holding the new name.
        Dim filesTemplate = Directory.GetFiles(form1.pastaprojeto & "\" & anterior & "\Templates")

        For Each fileTemplate In filesTemplate

            File.Copy(fileTemplate, form1.pastaprojeto & "\" & pasta & "\Templates\" & Path.GetFileName(fileTemplate).Replace(anterior, projeto))

        Next

        spath5 = form1.pastaprojeto & "\Configs\config_" & projeto & ".ini"

        ' The config copy overwrites, and its first line is replaced by the section header, so the
        ' old config must start with its [section] line.
        File.Copy(form1.pastaprojeto & "\Configs\config_" & anterior & ".ini", form1.pastaprojeto & "\Configs\config_" & pasta & ".ini", True)

        Dim lines As String() = System.IO.File.ReadAllLines(form1.pastaprojeto & "\Configs\config_" & projeto & ".ini", System.Text.Encoding.Default)
        lines(0) = "[" & projeto & "]"
        System.IO.File.WriteAllLines(form1.pastaprojeto & "\Configs\config_" & projeto & ".ini", lines, System.Text.Encoding.Default)

        Dim f1 = form1.pastaprojeto & "\Configs\config_" & anterior & ".ini"
        Dim f2 = form1.pastaprojeto & "\Configs\config_" & pasta & ".ini"
        Dim ft As Object
        ft = File.ReadAllLines(f1, System.Text.Encoding.Default)
        ' Since pasta equals projeto here, this writes the old config again to the same new file
        ' with the same header.
        ft(0) = "[" & pasta & "]"
        System.IO.File.WriteAllLines(f2, ft, System.Text.Encoding.Default)

        ' caption is written after both rewrites of the config so the typed display name is what
        ' stays in the file.
        INIWrite(spath5, projeto, "caption", destinot)

        If Not System.IO.Directory.Exists(form1.pastaprojeto & "\Datasources\" & pasta) Then
            System.IO.Directory.CreateDirectory(form1.pastaprojeto & "\Datasources\" & pasta)
        End If

        form1.CopyDirectory(form1.pastaprojeto & "\Datasources\" & anterior, form1.pastaprojeto & "\Datasources\" & projeto, False, False)

        If Not System.IO.Directory.Exists(form1.pastaprojeto & "\TXTs\" & pasta) Then
            System.IO.Directory.CreateDirectory(form1.pastaprojeto & "\TXTs\" & pasta)
        End If

        form1.CopyDirectory(form1.pastaprojeto & "\TXTs\" & anterior, form1.pastaprojeto & "\TXTs\" & projeto, False, False)

        ' Scenario folders are copied only when the old project has one; datasource and TXT
        ' folders are created and copied regardless.
        If Directory.Exists(form1.pastaprojeto & "\cenarios\" & anterior) Then

            If Not System.IO.Directory.Exists(form1.pastaprojeto & "\cenarios\" & pasta) Then
                System.IO.Directory.CreateDirectory(form1.pastaprojeto & "\cenarios\" & pasta)
            End If

            form1.CopyDirectory(form1.pastaprojeto & "\cenarios\" & anterior, form1.pastaprojeto & "\cenarios\" & projeto, False, False)

        End If

        panel = "panel" & Trim(X + 1)
        spath2 = form1.pastaprojeto & "\configs\config1.ini"
        ' The panel image is the default image named in config1.ini (logonovo.bmp when the key is
        ' missing), taken from the application's images folder.
        aux = INIRead(spath2, "Section", "imagem_padrao", "logonovo.bmp")

        INIWrite(spath, panel, "image", Application.StartupPath & "\images\" & aux)
        INIWrite(spath, panel, "titulo", destinot)
        INIWrite(spath, panel, "produto", "Dashboard")
        ' modulo ties the new panel to the new internal name; this is the key the duplicate scan
        ' above reads.
        INIWrite(spath, panel, "modulo", projeto)
        TextBox1.Text = projeto

        MessageBox.Show(Form.ActiveForm, "Projeto novo criado. Voce deve FECHAR e abrir com o novo nome!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        ' Restores the globals so this form keeps working on the project that was opened; the user
        ' must reopen under the new name.
        projeto = anterior
        pasta = projeto

    End Sub

    ''' <summary>
    ''' Same name check as plain save, but not the day/query check, before salvar. The restart is
    ''' offered only after a successful save.
    ''' </summary>
    Private Sub SalvarEReiniciarToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles SalvarEReiniciarToolStripMenuItem.Click

        If Trim(TextBox1.Text) = "" Then
            MessageBox.Show(Form.ActiveForm, "Nome de projeto inválido!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If


        If salvar() = False Then
            Exit Sub
        End If

        If MessageBox.Show(Form.ActiveForm, "Deseja reiniciar o sistema?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then

            ' The restart launches quavino.exe with the same command-line arguments, from the
            ' project folder. It then closes the main form and ends the process at once.
            Dim p = New Process
            p.StartInfo.WorkingDirectory = form1.pastaprojeto
            p.StartInfo.Arguments = Command()
            p.StartInfo.FileName = "quavino.exe"
            p.Start()
            form1.Close()

            End

        End If

    End Sub

  

    ''' <summary>
    ''' Inverted: ticking hides form1's manual menu item.
    ''' </summary>
    Private Sub CheckBox24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox24.CheckedChanged
        If CheckBox24.Checked = True Then
            form1.ManualToolStripMenuItem.Visible = False
        Else
            form1.ManualToolStripMenuItem.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Inverted: ticking hides form1's zoom menu item.
    ''' </summary>
    Private Sub CheckBox47_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox47.CheckedChanged
        If CheckBox47.Checked = True Then
            form1.zoomToolStripMenuItem24.Visible = False
        Else
            form1.zoomToolStripMenuItem24.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Direct: the nav bar group on form1 is visible exactly while the box is ticked.
    ''' </summary>
    Private Sub CheckBox20_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox20.CheckedChanged
        If CheckBox20.Checked = True Then
            form1.NavBarGroup2.Visible = True
        Else
            form1.NavBarGroup2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other save handlers, no name check runs before salvar. The main form closes only
    ''' when salvar does not return False.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click

        If salvar() = False Then
            Exit Sub
        End If


        form1.Close()

    End Sub


End Class
