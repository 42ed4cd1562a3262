Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Data.OleDb
Imports DevExpress.Utils
''' <summary>
''' A dialog that lists the saved views ("cenários") of one grid or cube, and from it the user can
''' open, create, rename, delete, share and mark views to open. The object obj, passed to the
''' constructor, decides where view files live, and most handlers branch on whether it is a
''' DevExpress PivotGridControl.
''' </summary>
Public Class form_cenarios
    ''' <summary>
    ''' Holds the name of the view chosen or saved. The caller reads it after the dialog closes, and
    ''' an empty value means nothing was chosen.
    ''' </summary>
    Public vcenarios As String = ""
    ''' <summary>
    ''' Holds the control whose views are listed. It is Nothing only after the parameterless
    ''' constructor, and the slot, delete-menu and save branches test for that.
    ''' </summary>
    Public obj = Nothing
    ''' <summary>
    ''' When True, creating a view disables the Salvar item, and only Novo enables it again.
    ''' </summary>
    Public bionline As Boolean = False
    ''' <summary>
    ''' Fills grid1 with the default row plus every view file on disk that the current login may
    ''' see. It then colours the slot rows and the active row, drops stale slot keys and, for a
    ''' logged-in user, loads the user list used for sharing.
    ''' </summary>
    Private Sub form_cenarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gtela = "Cenários BI"
        manual_translate(Me, "Cenários BI")
        tutorial(MenuStrip1, "Cenários BI")
        idioma(Me, "Cenários BI")
        Me.Text = "Cenários Favoritos"
        Me.Icon = form1.Icon
        If modo <> "desenv" Then
            'admin
            If Trim(INIRead(vpath, vgauge, "logincenario")) = "True" Then
                ResetarLoginESenhaToolStripMenuItem.Visible = True
            End If
        End If
        ' With no active view name for the current tab, the form opens in create mode. The name
        ' box is shown, and the select, new and rename items stay hidden until salvar restores
        ' them.
        If Trim(form1.cenario(form1.tabpp, form1.tabpi)) = "" Then
            cen.Visible = True
            cen.Focus()
            Label3.Visible = True
            SelecionarToolStripMenuItem.Visible = False
            SelecionarParaAbrirToolStripMenuItem.Visible = False
            NovoToolStripMenuItem.Visible = False
            RenomearToolStripMenuItem.Visible = False
        Else
            SelecionarToolStripMenuItem.Visible = True
            SelecionarParaAbrirToolStripMenuItem.Visible = True
            NovoToolStripMenuItem.Visible = True
            RenomearToolStripMenuItem.Visible = True
        End If
        grid1.Rows.Clear()
        grid1.EditMode = DataGridViewEditMode.EditProgrammatically
        ' Built-in row deletion is turned off only when admexcluir is True, pot is not "S" and
        ' someone is logged in. Otherwise deletions go through grid1_UserDeletingRow, which
        ' cancels them and calls excluir.
        If Trim(INIRead(vpath, vgauge, "admexcluir")) = "True" And pot <> "S" And Trim(form1.xlogin) <> "" Then
            grid1.AllowUserToDeleteRows = False
        Else
            grid1.AllowUserToDeleteRows = True
        End If
        grid1.ReadOnly = False
        ' grid1_CellContentClick has no Handles clause, so this line is the only place it is
        ' wired.
        AddHandler grid1.CellContentClick, AddressOf grid1_CellContentClick
        Label6.Text = form1.cenario(form1.tabpp, form1.tabpi)
        ' Me.Tag holds the active view name, which the loop below uses to paint that row yellow.
        Me.Tag = Label6.Text
        vcenarios = ""
        ' The default view always takes the first row and has no file of its own. salvar refuses
        ' to run if no row with this name remains.
        Dim row() As String = New String() {acha_idioma("padrao", Nothing)}

        grid1.Rows.Add(row)
        Dim s As String = CurrentTabFolder()
        Dim c As String = INIRead(vpath, vgauge, "cen_abrir")
        Dim c2 As String = INIRead(vpath, vgauge, "cen_abrir2")
        Dim c3 As String = INIRead(vpath, vgauge, "cen_abrir3")
        Dim c4 As String = INIRead(vpath, vgauge, "cen_abrir4")
        Dim filePath As String = pastaprojeto & "\cenarios\" & pasta & "\ini\" & s & "\" & vgauge & "_cenarios.ini"
        '----------lista acrescentando outros arquivos INI
        Dim reportFolder As String = pastaprojeto & "\cenarios\" & pasta & "\ini\" & s
        System.IO.Directory.CreateDirectory(reportFolder)
        Dim nomesdisco As New System.Collections.Generic.List(Of String)
        ' Rows come from the view files on disk, not from the _cenarios.ini list that salvar
        ' writes. Files whose names contain _filter, _padrao or _cenarios, in any letter case, are
        ' skipped.
        Dim filesfolder = From f In New System.IO.DirectoryInfo(reportFolder).EnumerateFiles(vgauge & "_" & "*.ini")
        For Each f In filesfolder
            If InStr(LCase((f.Name)), "_filter") = 0 And InStr(LCase((f.Name)), "_padrao") = 0 And InStr(LCase((f.Name)), "_cenarios") = 0 Then
                Dim scen As String = f.Name
                ' The view name runs from the sixth character up to the first dot; for example, a
                ' file named ABCD_vendas.ini gives vendas. A name with no dot is neither listed
                ' nor recorded in nomesdisco.
                scen = Mid(scen, 6)
                Dim s2 As Integer = InStr(scen, ".")
                If s2 > 0 Then
                    scen = Mid(scen, 1, s2 - 1)
                    ' nomesdisco records every view file, including ones hidden from this user, so
                    ' the slot cleanup below can tell a hidden view from a deleted one.
                    nomesdisco.Add(scen)
                    Dim addc As Boolean = False
                    Dim row4() As String = New String() {scen}
                    If 1 = 1 Or modo <> "desenv" Then
                        Dim permissao As String = ""
                        ' A private view is shown only when its _permissao equals the login
                        ' exactly, and Button1 writes that value as the owner's login. A public
                        ' view is shown when _permissao is blank or when its comma list, each
                        ' entry trimmed, contains the login; for example, "u1, u2" shows it to u2.
                        If Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(row4(0)) & "_privado")) = "True" And Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(row4(0)) & "_permissao")) = form1.xlogin Then
                            addc = True
                        End If
                        If Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(row4(0)) & "_privado")) <> "True" Then
                            permissao = Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(row4(0)) & "_permissao"))
                            If Trim(permissao) = "" Then
                                addc = True
                            Else
                                Dim j2 As String()
                                j2 = Split(permissao, ",")
                                For w As Integer = 0 To UBound(j2)
                                    If Trim(j2(w)) = Trim(form1.xlogin) Then
                                        addc = True
                                    End If
                                Next
                            End If
                        End If
                    End If

                    If addc = True Then
                        grid1.Rows.Add(row4)
                    End If

                End If
            End If
        Next
        '------------------
        Dim rodape As Boolean = False
        Dim ceni As Boolean = False
        Dim ceni2 As Boolean = False
        Dim ceni3 As Boolean = False
        ' Each of the four cen_abrir slot keys that names a row paints that row red and sets its
        ' found flag. The active view is tested last, so its row stays yellow even when it also
        ' fills a slot.
        For i As Integer = 0 To grid1.RowCount - 1
            If grid1.Rows(i).Cells(0).Value = c And c <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                rodape = True
            End If
            If grid1.Rows(i).Cells(0).Value = c2 And c2 <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ceni = True
            End If
            If grid1.Rows(i).Cells(0).Value = c3 And c3 <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ceni2 = True
            End If
            If grid1.Rows(i).Cells(0).Value = c4 And c4 <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ceni3 = True
            End If
            If grid1.Rows(i).Cells(0).Value = Trim(Me.Tag) And Trim(Me.Tag) <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
            End If
        Next
        ' A slot naming a view hidden from this user is kept while a view file of that name exists.
        If rodape = False And Trim(c) <> "" And Not nomesdisco.Contains(c) Then
            INIDelete(vpath, vgauge, "cen_abrir")
        End If
        If ceni = False And Trim(c2) <> "" And Not nomesdisco.Contains(c2) Then
            INIDelete(vpath, vgauge, "cen_abrir2")
        End If
        If ceni2 = False And Trim(c3) <> "" And Not nomesdisco.Contains(c3) Then
            INIDelete(vpath, vgauge, "cen_abrir3")
        End If
        If ceni3 = False And Trim(c4) <> "" And Not nomesdisco.Contains(c4) Then
            INIDelete(vpath, vgauge, "cen_abrir4")
        End If
        ' The sharing panel (user list, public/private choice and Button1) is shown only to a
        ' logged-in user.
        If Trim(form1.xlogin) <> "" Then
            Label2.Visible = True
            List6.Visible = True
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            Button1.Visible = True
            Dim connector As Object = Nothing
            Dim rusuario As Object = Nothing
            List6.Items.Clear()
            Try


                connector = oconexao(conexaou, "", tipou, "")
                ' The user query is read in enciphered form from sPath1. When it is blank, every
                ' row of the sqlu table ordered by usuario is used, and the first column of each
                ' row is deciphered into List6.
                Dim queryu As String = decifrar(INIRead(sPath1, "section", "queryuc"))
                If Trim(queryu) = "" Then
                    queryu = "Select * from " & sqlu & " order by usuario"
                End If
                grava_log("cenario", queryu, conexaou & "/" & tipou)
                rusuario = ExecutaSQLDataReader(queryu, conexaou, tipou, False, connector)
                Do While rusuario.Read
                    List6.Items.Add(decifrar(rusuario(0)))
                Loop
                connector.Close()
            Catch ex As Exception
                Windows.Forms.MessageBox.Show(Form.ActiveForm, ex.Message)
            Finally
                If rusuario IsNot Nothing Then rusuario.Close()
                If connector IsNot Nothing Then connector.Close()
            End Try
        Else
            ' Without a login the sharing panel stays hidden, so the grid takes nearly the full
            ' width.
            grid1.Width = Me.Width - 50

        End If
    End Sub
    ''' <summary>
    ''' Login and password are cleared before choosing, so vlogin asks for them again on the next
    ''' save.
    ''' </summary>
    Private Sub SelecionarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelecionarToolStripMenuItem.Click
        clogin = ""
        cpass = ""
        selecionar(grid1.CurrentRow.Cells(0).Value)
    End Sub
    ''' <summary>
    ''' Called by the menu, by a double click and by salvar's fallback to the default view. Setting
    ''' DialogResult ends the modal dialog with vcenarios set.
    ''' </summary>
    Public Sub selecionar(ByVal txt As String)
        vcenarios = txt
        Me.DialogResult = DialogResult.OK ' Mono: a dialog that hides leaves form1 disabled; DialogResult hides it too
    End Sub
    Private Sub grid1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid1.CellContentDoubleClick
        selecionar(grid1.Rows(e.RowIndex).Cells(0).Value)
    End Sub
    ''' <summary>
    ''' Toggles the current row in or out of the open-on-start slots. A red row, or one whose name a
    ''' slot holds, is cleared from that slot; any other row takes the first free slot.
    ''' </summary>
    Private Sub SelecionarParaAbrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelecionarParaAbrirToolStripMenuItem.Click


        'abrir narrado
        If obj IsNot Nothing Then
            If TypeOf obj Is DevExpress.XtraPivotGrid.PivotGridControl Then
                ' For a pivot grid whose salvarpadrao is True, outside desenv mode, the slots
                ' cannot be changed here.
                If Trim(INIRead(vpath, obj.Name, "salvarpadrao")) = "True" And modo <> "desenv" Then
                    MsgBox(acha_idioma("Cenário Inicial não pode ser alterado!", Nothing), MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
        End If
        'campo selecao

        Dim nomeatual As String = grid1.CurrentRow.Cells(0).Value
        Dim slot As String = qualcenario(nomeatual, "e")
        ' The blank-name test keeps the "e" lookup from matching an empty slot, because
        ' qualcenario compares trimmed values and a blank name equals a blank slot.
        If grid1.CurrentRow.DefaultCellStyle.BackColor = Color.Red Or (Trim(nomeatual) <> "" AndAlso slot IsNot Nothing AndAlso Trim(INIRead(vpath, vgauge, slot)) = Trim(nomeatual)) Then
            grid1.CurrentRow.DefaultCellStyle.BackColor = Color.White
            ' Writing "" leaves the key present but blank, and qualcenario then treats that slot
            ' as free.
            INIWrite(vpath, vgauge, slot, "")

        Else
            ' With no free slot (or no object) qualcenario gives Nothing, and a write with no key
            ' would clear the tile's whole section.
            Dim c As String = qualcenario(grid1.CurrentRow.Cells(0).Value, "i")
            If Trim(c) <> "" Then
                grid1.CurrentRow.DefaultCellStyle.BackColor = Color.Red
                INIWrite(vpath, vgauge, c, grid1.CurrentRow.Cells(0).Value)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Maps a view name to a slot key. With tipo "e" it returns the first of cen_abrir to
    ''' cen_abrir4 whose trimmed value equals txt, and with "i" the first blank one; otherwise, or
    ''' when obj is Nothing or no slot fits, it returns Nothing. A pivot grid always gets cen_abrir.
    ''' For example, with cen_abrir = "A" and the others blank, "e" with "A" gives cen_abrir and "i"
    ''' gives cen_abrir2.
    ''' </summary>
    Public Function qualcenario(ByVal txt As String, ByVal tipo As String) As String
        If obj IsNot Nothing Then
            If TypeOf obj Is DevExpress.XtraPivotGrid.PivotGridControl Then
                Return "cen_abrir"
            End If

            Dim c As String = Trim(INIRead(vpath, vgauge, "cen_abrir"))
            Dim c2 As String = Trim(INIRead(vpath, vgauge, "cen_abrir2"))
            Dim c3 As String = Trim(INIRead(vpath, vgauge, "cen_abrir3"))
            Dim c4 As String = Trim(INIRead(vpath, vgauge, "cen_abrir4"))
            If tipo = "e" Then
                If Trim(c) = Trim(txt) Then
                    Return "cen_abrir"
                End If
                If Trim(c2) = Trim(txt) Then
                    Return "cen_abrir2"
                End If
                If Trim(c3) = Trim(txt) Then
                    Return "cen_abrir3"
                End If
                If Trim(c4) = Trim(txt) Then
                    Return "cen_abrir4"
                End If
            End If
            If tipo = "i" Then
                If Trim(c) = "" Then
                    Return "cen_abrir"
                End If
                If Trim(c2) = "" Then
                    Return "cen_abrir2"
                End If
                If Trim(c3) = "" Then
                    Return "cen_abrir3"
                End If
                If Trim(c4) = "" Then
                    Return "cen_abrir4"
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Leaving through Sair clears vcenarios and Tag, so the caller sees no choice and no save
    ''' request.
    ''' </summary>
    Private Sub SairToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        vcenarios = ""
        Me.Tag = ""
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves in steps: it checks the login, requires the default row, adds a newly typed view,
    ''' rewrites the tab's _cenarios.ini list and saves the view itself. It then repaints slot rows,
    ''' drops stale slots and falls back to the default view if the active one was removed. excluir
    ''' and the delete menu call it after removing a row, so it also persists deletions.
    ''' </summary>
    Public Sub salvar()
        '0- verifica se cenario é Padrao
        If vlogin("") = False Then
            Exit Sub
        End If
        Dim jaexiste As Boolean = False
        For i As Integer = 0 To grid1.RowCount - 1
            Dim rox As String = grid1.Rows(i).Cells(0).Value
            rox = Trim(LCase(rox))
            ' Each row is lowercased and trimmed before the compare, so the check relies on
            ' acha_idioma returning the default name in lowercase.
            If Trim(rox) = acha_idioma("padrao", Nothing) Then
                jaexiste = True
                Exit For
            End If
        Next
        If jaexiste = False Then
            MsgBox(acha_idioma("Cenário padrão não pode ser excluido!", Nothing), MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        '1-verifica se é novo cenario
        Dim caba As String = ""
        ' A visible name box means create mode. The new name is compared case-insensitively with
        ' every row, so "Vendas" is refused when "vendas" exists.
        If cen.Visible Then
            Dim jaexistia As Boolean = False
            For i As Integer = 0 To grid1.RowCount - 1
                Dim rox As String = grid1.Rows(i).Cells(0).Value
                rox = Trim(LCase(rox))
                If Trim(rox) = Trim(LCase(cen.Text)) Then
                    jaexistia = True
                    Exit For
                End If
            Next
            If jaexistia Then
                MsgBox(acha_idioma("Cenário já existe!", Nothing), MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' The new view becomes the active one for the current tab before anything is written.
            form1.cenario(form1.tabpp, form1.tabpi) = cen.Text

            Dim row() As String = New String() {cen.Text}

            grid1.Rows.Add(row)
            form1.MenuStrip3Text.Text = "Cenário: " & cen.Text

            Label6.Text = cen.Text
            caba = cen.Text
            vcenarios = cen.Text
            cen.Visible = False

            If bionline Then
                SalvarToolStripMenuItem1.Enabled = False
            End If
        Else
            ' Otherwise the save targets the active view, whose name is put into the box for the
            ' steps below.
            cen.Text = form1.cenario(form1.tabpp, form1.tabpi)
            caba = cen.Text
        End If

        '2- limpa ini das tabelas
        Dim s As String = CurrentTabFolder()
        Dim filePath As String = pastaprojeto & "\cenarios\" & pasta & "\ini\" & s & "\" & vgauge & "_cenarios.ini"
        ' The list file is overwritten rather than appended to, with one name per line for every
        ' row except the default and blank ones.
        Dim wFile As New StreamWriter(filePath, False)
        For i As Integer = 0 To grid1.RowCount - 1
            If grid1.Rows(i).Cells(0).Value <> acha_idioma("padrao", Nothing) And grid1.Rows(i).Cells(0).Value <> "" Then
                wFile.WriteLine(grid1.Rows(i).Cells(0).Value)
            End If
        Next
        wFile.Close()
        '3-salva cenario
        'abrir narrado
        If obj IsNot Nothing And (cen.Text) = acha_idioma("padrao", Nothing) Then
            If TypeOf obj Is DevExpress.XtraPivotGrid.PivotGridControl Then

                If Trim(INIRead(vpath, obj.Name, "salvarpadrao")) = "True" And modo <> "desenv" Then
                    MsgBox(acha_idioma("Cenário Padrão não pode ser salvo.. lista de cenários atualizada!", Nothing), MsgBoxStyle.Information)
                    Exit Sub
                End If
            ElseIf form1.cenario(form1.tabpp, form1.tabpi) = acha_idioma("padrao", Nothing) Then
                MsgBox(acha_idioma("Cenário Padrão não pode ser salvo..  lista de cenários atualizada!", Nothing), MsgBoxStyle.Information)
                Exit Sub
            End If

        End If


        If Trim(cen.Text) <> "" Then

            Dim tipo As Boolean = False
            If obj IsNot Nothing Then
                If TypeOf obj Is DevExpress.XtraPivotGrid.PivotGridControl Then

                    ' A pivot grid's view is saved by form1.salvar_cenario under the name in the
                    ' box.
                    form1.salvar_cenario(cen.Text, "", obj)
                    MessageBox.Show(Form.ActiveForm, "Lista de cenários salva com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else

                    Dim vpastanv As String = INIRead(vpath, obj.Name, "nomeinterno")
                    Dim nomec As String = pastaprojeto & "\BI\" & vpastanv & "\" & cen.Text & ".lt"
                    Try
                        ' For other controls nothing is written here. vcenarios together with
                        ' Me.Tag = "salvar" is what SalvarToolStripMenuItem_Click checks before
                        ' writing the .lt layout named in the message.
                        vcenarios = cen.Text
                        Me.Tag = "salvar"

                    Catch ex As Exception
                        MessageBox.Show(Form.ActiveForm, "Erro ao salvar " & ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    form1.statusfiltros.Text = "Cenário ativo: " & form1.cenario(form1.tabpp, form1.tabpi) & " salvo: " & Now
                    MessageBox.Show(Form.ActiveForm, "Cenário " & nomec & " salvo com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If


        End If
        '3-Limpa tela campo de selecao abrir/fechar
        Dim c As String = INIRead(vpath, vgauge, "cen_abrir")
        Dim c2 As String = INIRead(vpath, vgauge, "cen_abrir2")
        Dim c3 As String = INIRead(vpath, vgauge, "cen_abrir3")
        Dim c4 As String = INIRead(vpath, vgauge, "cen_abrir4")
        Dim rodape As Boolean = False
        Dim ceni As Boolean = False
        Dim ceni2 As Boolean = False
        Dim ceni3 As Boolean = False
        For i As Integer = 0 To grid1.RowCount - 1
            If grid1.Rows(i).Cells(0).Value = c And c <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                rodape = True
            End If
            If grid1.Rows(i).Cells(0).Value = c2 And c2 <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ceni = True
            End If
            If grid1.Rows(i).Cells(0).Value = c3 And c3 <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ceni2 = True
            End If
            If grid1.Rows(i).Cells(0).Value = c4 And c4 <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ceni3 = True
            End If
            If grid1.Rows(i).Cells(0).Value = Trim(Me.Tag) And Trim(Me.Tag) <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
            End If
        Next
        ' As at load, a slot naming a view hidden from this user is kept while its file exists.
        Dim pastacen As String = pastaprojeto & "\cenarios\" & pasta & "\ini\" & s & "\" & vgauge & "_"
        ' This checks the file path directly instead of the names gathered at load. For a slot
        ' value vendas, the path is the tab folder, then vgauge, an underscore and vendas.ini.
        If rodape = False And Trim(c) <> "" And Not File.Exists(pastacen & c & ".ini") Then
            INIDelete(vpath, vgauge, "cen_abrir")
        End If
        If ceni = False And Trim(c2) <> "" And Not File.Exists(pastacen & c2 & ".ini") Then
            INIDelete(vpath, vgauge, "cen_abrir2")
        End If
        If ceni2 = False And Trim(c3) <> "" And Not File.Exists(pastacen & c3 & ".ini") Then
            INIDelete(vpath, vgauge, "cen_abrir3")
        End If
        If ceni3 = False And Trim(c4) <> "" And Not File.Exists(pastacen & c4 & ".ini") Then
            INIDelete(vpath, vgauge, "cen_abrir4")
        End If
        cen.Text = ""
        '4 - verifica se caba aberta eh o cenario
        Dim achou As Boolean = False
        ' caba holds the view that was active, or just created, when salvar started. If no row of
        ' that name remains, the default view is selected, which also closes the dialog.
        For i As Integer = 0 To grid1.RowCount - 1
            Dim rox As String = grid1.Rows(i).Cells(0).Value
            rox = Trim(LCase(rox))

            If rox <> "" And Trim(rox) = Trim(LCase(caba)) Then
                achou = True
                Exit For
            End If
        Next
        If achou = False Then
            MsgBox(acha_idioma("Atenção, cenário atual foi excluído, o cenário PADRAO será reaberto!", Nothing), MsgBoxStyle.Information)
            clogin = ""
            cpass = ""
            selecionar(acha_idioma("padrao", Nothing))
        End If
        ' The create-mode items hidden by Novo or by the load come back once a save gets this far.
        SelecionarToolStripMenuItem.Visible = True
        SelecionarParaAbrirToolStripMenuItem.Visible = True
        NovoToolStripMenuItem.Visible = True
        RenomearToolStripMenuItem.Visible = True
    End Sub
    ''' <summary>
    ''' Enters create mode, and salvar takes the typed name. With bionline, the user is told which
    ''' view the work so far belongs to, and Salvar, disabled after the previous creation, is
    ''' enabled again.
    ''' </summary>
    Private Sub NovoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovoToolStripMenuItem.Click
        If bionline Then
            MsgBox(acha_idioma("Atenção, inicie a partir de agora a construção do novo cenário, até agora você utilizou o cenário: ", Nothing) & form1.cenario(form1.tabpp, form1.tabpi))
        End If
        cen.Visible = True
        cen.Focus()
        Label3.Visible = True
        SelecionarToolStripMenuItem.Visible = False
        SelecionarParaAbrirToolStripMenuItem.Visible = False
        NovoToolStripMenuItem.Visible = False
        RenomearToolStripMenuItem.Visible = False
        If bionline Then

            SalvarToolStripMenuItem1.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' List6 is usable only while the public option, RadioButton1, is checked, because Button1
    ''' shares a private view with its owner alone.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            List6.Enabled = True
        Else
            List6.Enabled = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked Then
            List6.Enabled = True
        Else
            List6.Enabled = False
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' obj1 is the grid or cube whose views are managed. Its type picks between .ini files in the
    ''' tab folder (pivot grid) and .lt layouts (any other control).
    ''' </summary>
    Public Sub New(ByVal obj1 As Object)
        InitializeComponent()
        obj = obj1
    End Sub


    ''' <summary>
    ''' Loads the clicked view into the form: its name into the box, the privacy choice from
    ''' _privado, and, when _privado has any value, the users from _permissao selected in List6. For
    ''' example, _permissao "u1, u2" selects the List6 entries equal to u1 and u2 after trimming.
    ''' </summary>
    Private Sub grid1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        cen.Text = grid1.CurrentCell.Value
        List6.ClearSelected()
        Dim privado As String = Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(cen.Text) & "_privado"))
        If privado = "True" Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If
        Dim permissao As String = Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(cen.Text) & "_permissao"))
        If Trim(permissao) = "" Then
            'nada
        Else

            Dim j2 As String()
            j2 = Split(permissao, ",")
            ' A view without a _privado value keeps an empty user selection, even when _permissao
            ' lists users.
            If Trim(privado) <> "" Then
                For x As Integer = 0 To UBound(j2)
                    For w As Integer = 0 To List6.Items.Count - 1
                        Dim ll As String = Trim(List6.Items.Item(w))
                        If ll = Trim(j2(x)) Then
                            List6.SetSelected(w, True)
                        End If
                    Next
                Next
            End If

        End If
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        salvar()
        vcenarios = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the sharing settings of the current row. A public view gets the selected users joined
    ''' by commas with no spaces, a private one only the current login, and the owner and private
    ''' flag are stored too. A public view with no users selected gets a blank _permissao, which the
    ''' load treats as visible to everyone.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If List6.Visible = True Then
            ' This local cen hides the name box, so the sharing settings follow the grid row
            ' rather than the typed name.
            Dim cen As String = grid1.CurrentRow.Cells(0).Value
            Dim s As String
            Dim usuario As String = ""
            s = ""
            For i As Integer = 0 To List6.Items.Count - 1
                If List6.GetSelected(i) Then

                    If usuario <> "" Then
                        usuario = usuario & ","
                    End If
                    usuario = usuario & (List6.Items(i))
                End If
            Next
            If RadioButton1.Checked Then
                INIWrite(vpath, projeto & "_" & vgauge, cen & "_permissao", usuario)
            Else
                INIWrite(vpath, projeto & "_" & vgauge, cen & "_permissao", form1.xlogin)
            End If
            INIWrite(vpath, projeto & "_" & vgauge, cen & "_dono", form1.xlogin)
            INIWrite(vpath, projeto & "_" & vgauge, cen & "_privado", RadioButton2.Checked)
            MsgBox(acha_idioma("Permissão alterada", Nothing), MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Returns True unless logincenario is True outside desenv mode. In that case the target view
    ''' (the typed name in create mode, otherwise the active view) needs a login and password. The
    ''' first save of a view records them as _criador and _criadorpass; later saves must match both,
    ''' or the credentials are cleared and False is returned.
    ''' </summary>
    Public Function vlogin(ByVal n As String) As Boolean
        vlogin = True
        If modo <> "desenv" Then
            If Trim(INIRead(vpath, vgauge, "logincenario")) = "True" Then
                ' A logged-in user's login fills clogin, but it is kept unchanged only when cpass
                ' is already set, because the prompt loop asks for both.
                If Trim(form1.xlogin) <> "" Then
                    clogin = form1.xlogin
                End If
                Dim c As String = ""
                If cen.Visible Then
                    c = cen.Text
                Else
                    c = form1.cenario(form1.tabpp, form1.tabpi)
                End If
                ' The credentials persist between calls until Resetar, Selecionar, salvar's
                ' fallback or a failed match clears them, so one prompt covers several saves.
                If Trim(clogin) = "" Or Trim(cpass) = "" Then
                    Do
                        Dim txt As String = "Informe"
                        ' "Crie" is offered only when no login is known and the view has no
                        ' creator yet.
                        If Trim(clogin) = "" And Trim(INIRead(vpath, vgauge, c & "_criador")) = "" Then
                            txt = "Crie"
                        End If
                        clogin = InputBox(txt & " login para alterar cenários: ", "Login")
                        ' Answering No to the blank-login question continues to the password
                        ' prompt. The loop repeats until both values are non-blank.
                        If Trim(clogin) = "" Then
                            If MsgBox(acha_idioma("Atenção, se não houver login, o cenário não será salvo, deseja cancelar?", Nothing), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                vlogin = False
                                Exit Function
                            End If
                        End If
                        cpass = InputBox(acha_idioma("Informe senha para alterar cenários: ", Nothing), "Senha")
                        If Trim(clogin) = "" Or Trim(cpass) = "" Then
                            MsgBox(acha_idioma("Login e senha requeridos!", Nothing), MsgBoxStyle.Exclamation)
                        End If
                    Loop While Trim(clogin) = "" Or Trim(cpass) = ""
                End If
                If Trim(INIRead(vpath, vgauge, c & "_criador")) <> "" Then
                    ' The stored password is read with an extra flag that matches the one used
                    ' when writing it below.
                    If Trim(INIRead(vpath, vgauge, c & "_criador")) <> (clogin) Or (Trim(INIRead(vpath, vgauge, c & "_criadorpass", "", True))) <> cpass Then
                        MsgBox(acha_idioma("Não autorizado!", Nothing), MsgBoxStyle.Exclamation)
                        clogin = ""
                        cpass = ""
                        vlogin = False

                    End If
                Else
                    ' On a view's first save, whoever saves it becomes its creator.
                    INIWrite(vpath, vgauge, c & "_criador", clogin)
                    INIWrite(vpath, vgauge, c & "_criadorpass", cpass, True)
                End If

            End If
        End If
    End Function

    ''' <summary>
    ''' Clears the remembered credentials so the next save prompts again. The item is shown only
    ''' when logincenario is True outside desenv mode.
    ''' </summary>
    Private Sub ResetarLoginESenhaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetarLoginESenhaToolStripMenuItem.Click
        clogin = ""
        cpass = ""
        MsgBox(acha_idioma("Login e senha limpos!", Nothing), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Renames the current row's view. The default view is refused, a blank name cancels, and the
    ''' target file name must be free unless it differs only in case. The file is moved when it
    ''' exists and the active view follows the rename; the _cenarios.ini list changes only on the
    ''' next salvar.
    ''' </summary>
    Private Sub RenomearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenomearToolStripMenuItem.Click
        If LCase(grid1.CurrentCell.Value) = acha_idioma("padrao", Nothing) Then
            MsgBox(acha_idioma("Cenário padrão não pode ser renomeado!", Nothing), MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim s As String = CurrentTabFolder()
        Dim pasta2 As String = ""
        Dim nome As String = ""
        Dim c As String = InputBox("Novo nome: ")
        Dim novo As String = ""
        If Trim(c) = "" Then
            Exit Sub
        End If
        Dim antigo As String = grid1.CurrentCell.Value

        If TypeOf obj Is DevExpress.XtraPivotGrid.PivotGridControl Then
            Dim p As DevExpress.XtraPivotGrid.PivotGridControl = obj
            nome = p.Name
            ' Pivot grid views live in the tab folder, named as the grid name, an underscore, the
            ' view name and .ini. Other controls keep .lt layouts under BI in the folder named by
            ' their nomeinterno.
            pasta2 = pastaprojeto & "\cenarios\" & pasta & "\ini\" & s & "\" & nome & "_" & grid1.CurrentCell.Value & ".ini"
            novo = pastaprojeto & "\cenarios\" & pasta & "\ini\" & s & "\" & nome & "_" & c & ".ini"
        Else
            Dim vpastanv As String = INIRead(vpath, obj.Name, "nomeinterno")
            pasta2 = pastaprojeto & "\BI\" & vpastanv & "\" & grid1.CurrentCell.Value & ".lt"
            novo = pastaprojeto & "\BI\" & vpastanv & "\" & c & ".lt"
        End If
        If File.Exists(novo) And LCase(pasta2) <> LCase(novo) Then
            MsgBox(acha_idioma("Cenário já existe!", Nothing))
            Exit Sub
        End If
        ' The active view takes the new name only when it is the row renamed.
        If Trim(form1.cenario(form1.tabpp, form1.tabpi)) = Trim(antigo) Then
            form1.cenario(form1.tabpp, form1.tabpi) = c
        End If
        grid1.CurrentCell.Value = c
        cen.Text = c
        If File.Exists(pasta2) Then
            File.Move(pasta2, novo)
        End If
        ' The view's privacy and permission keys follow it to the new name.
        For Each sufixo As String In New String() {"_privado", "_permissao", "_dono"}
            Dim valor As String = INIRead(vpath, projeto & "_" & vgauge, Trim(antigo) & sufixo)
            ' Blank values are not copied, and nothing moves when the old and new names differ
            ' only in case.
            If Trim(valor) <> "" And LCase(Trim(antigo)) <> LCase(Trim(c)) Then
                INIWrite(vpath, projeto & "_" & vgauge, Trim(c) & sufixo, valor)
                INIDelete(vpath, projeto & "_" & vgauge, Trim(antigo) & sufixo)
            End If
        Next
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
        ' The cube form writes the layout when this form closes with vcenarios set; Salvar keeps it open, so it is written here.
        If Me.Tag = "salvar" And vcenarios <> "" Then obj.FindForm().SaveLayout(form1.caminhocubo & "\" & INIRead(vpath, obj.Name, "nomeinterno", "", False, False) & "\" & vcenarios & ".lt")
        ' vcenarios is cleared after the write, so closing the form later does not write the
        ' layout a second time.
        vcenarios = ""
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        excluir()
    End Sub
    ''' <summary>
    ''' Deletes the current row's view after confirmation. Its file, found by arquivo_cenario, is
    ''' removed if present, the row is dropped and salvar rewrites the list; if that row was the
    ''' active view, salvar then reopens the default view.
    ''' </summary>
    Public Sub excluir()
        If grid1.CurrentRow IsNot Nothing Then
            If MsgBox("Tem certeza de excluir o cenario: " & (grid1.CurrentRow.Cells(0).Value) & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim cen As String = grid1.CurrentRow.Cells.Item(0).Value

                Dim arquivo As String = arquivo_cenario(grid1.CurrentCell.Value)
                If File.Exists(arquivo) Then
                    File.Delete(arquivo)
                End If
                grid1.Rows.Remove(grid1.CurrentRow)
                MsgBox("Cenário excluído!")
                salvar()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The file of view cen: for a pivot grid its .ini in the tab's folder, named after the grid;
    ''' for a cube the .lt layout in the cube's folder, where Salvar writes it.
    ''' </summary>
    Private Function arquivo_cenario(cen As String) As String
        Dim nome As String = ""
        If TypeOf obj Is DevExpress.XtraPivotGrid.PivotGridControl Then
            Dim p As DevExpress.XtraPivotGrid.PivotGridControl = obj
            nome = p.Name
        Else
            Return form1.caminhocubo & "\" & INIRead(vpath, obj.Name, "nomeinterno") & "\" & cen & ".lt"
        End If
        Dim s As String = CurrentTabFolder()
        Return pastaprojeto & "\cenarios\" & pasta & "\ini\" & s & "\" & nome & "_" & cen & ".ini"
    End Function

    ''' <summary>
    ''' The built-in delete is cancelled so that a keyboard delete goes through excluir's
    ''' confirmation, file removal and list rewrite.
    ''' </summary>
    Private Sub grid1_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles grid1.UserDeletingRow
        e.Cancel = True
        excluir()
    End Sub

    Private Sub grid1_CellContentClick_1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid1.CellContentClick

    End Sub

    ''' <summary>
    ''' Deletes the row of the first selected cell after a single confirmation, then salvar rewrites
    ''' the list.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem.Click
        If MsgBox("Confirma exclusão?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The view's file goes too, as excluir does, or the load would list it again.
            If obj IsNot Nothing Then
                Dim arquivo As String = arquivo_cenario(grid1.Rows(grid1.SelectedCells(0).RowIndex).Cells(0).Value)
                If File.Exists(arquivo) Then
                    File.Delete(arquivo)
                End If
            End If
            grid1.Rows.Remove(grid1.Rows(grid1.SelectedCells(0).RowIndex))
            salvar()
        End If
    End Sub
End Class
