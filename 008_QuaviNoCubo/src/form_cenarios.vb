' Manages the named views ("cenários") of a cube layout for the active tab: listing them, choosing
' one, creating, renaming, deleting and saving, marking up to four of them to open at startup, and
' setting who may see each one. Load reads the tab's list file into grid1, showing only the names
' this login may see and keeping the rest in ocultos. salvar rewrites that file from the grid plus
' ocultos once vlogin has passed. selecionar hands the chosen name back through vcenarios and
' closes the dialog with OK. The four startup slots (cen_abrir to cen_abrir4), the cached
' clogin/cpass and form1.cenario are shared with the rest of the program, and Load, salvar and
' Renomear each rebuild the same list-file path.
Imports System.IO
Public Class form_cenarios
    ''' <summary>
    ''' Name handed back to whoever showed the form. selecionar and salvar set it; Sair, SalvarESair
    ''' and Salvar clear it, so after those the caller sees no selection.
    ''' </summary>
    Public vcenarios As String = ""
    ''' <summary>
    ''' Control passed to New(obj1). While it is Nothing, qualcenario returns Nothing and salvar
    ''' skips the layout step. Renomear and Salvar use obj.Name and obj.FindForm directly.
    ''' </summary>
    Public obj As Object = Nothing
    ''' <summary>
    ''' When True, Novo enables the save item and salvar disables it again once the new name has
    ''' been added.
    ''' </summary>
    Public bionline As Boolean = False
    ' Views of the list file that the load filter hides from this user; salvar writes them back.
    Private ocultos As New System.Collections.Generic.List(Of String)
    ''' <summary>
    ''' The grid is built in a fixed order: first the default row, then each list-file line this
    ''' login may see. After that, rows are coloured, stale startup slots are pruned and the user
    ''' list is filled.
    ''' </summary>
    Private Sub form_cenarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        gtela = "Cenários BI"
        manual_translate(Me, "Cenários BI")
        tutorial(MenuStrip1, "Cenários BI")
        idioma(Me, "Cenários BI")
        ' Uses the same condition that makes vlogin demand credentials, so the reset item only
        ' appears when credentials can be cached.
        If modo <> "desenv" Then
            If Trim(INIRead(vpath, vgauge, "logincenario")) = "True" Then
                ResetarLoginESenhaToolStripMenuItem.Visible = True
            End If
        End If
        ' These items appear only when the tab already has an active view name. Novo hides them
        ' and salvar shows them again.
        If Trim(form1.cenario(form1.tabpp, form1.tabpi)) <> "" Then
            SelecionarToolStripMenuItem.Visible = True
            SelecionarParaAbrirToolStripMenuItem.Visible = True
            NovoToolStripMenuItem.Visible = True
            RenomearToolStripMenuItem.Visible = True
        End If
        grid1.Rows.Clear()
        grid1.EditMode = DataGridViewEditMode.EditProgrammatically
        ' Deleting rows is blocked only when admexcluir is "True", pot is not "S" and someone is
        ' logged in. Otherwise a row the user deletes leaves the list file at the next salvar.
        If Trim(INIRead(vpath, vgauge, "admexcluir")) = "True" And pot <> "S" And Trim(form1.xlogin) <> "" Then
            grid1.AllowUserToDeleteRows = False
        Else
            grid1.AllowUserToDeleteRows = True
        End If
        grid1.ReadOnly = False


        AddHandler grid1.CellContentClick, AddressOf grid1_CellContentClick

        ' Tag carries the active view name. The colouring loop paints the row that matches it
        ' yellow.
        Label6.Text = form1.cenario(form1.tabpp, form1.tabpi)
        Me.Tag = Label6.Text
        vcenarios = ""
        Dim linha(0) As String

        ' The default row is always row 0. salvar never writes it to the file, and salvar refuses
        ' to run if it has been removed.
        linha(0) = acha_idioma("padrao", Nothing, 0)
        grid1.Rows.Add(linha)

        ' Starts from the selected tab index plus one (index 0 gives "Tabpage1") and uses
        ' acha_tabn's number when that is positive. Any exception in the lookup or conversion
        ' leaves the index-based name. salvar and Renomear repeat this so all three address the
        ' same folder.
        Dim tabp1 As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim tabn As Integer = Trim(form1.acha_tabn(tabp.Text))
            If tabn > 0 Then
                tabp1 = "Tabpage" & Trim(tabn)
            End If
        Catch ex As Exception

        End Try
        Dim a, b, c, d As String
        a = INIRead(vpath, vgauge, "cen_abrir")
        b = INIRead(vpath, vgauge, "cen_abrir2")
        c = INIRead(vpath, vgauge, "cen_abrir3")
        d = INIRead(vpath, vgauge, "cen_abrir4")
        ' The list file holds one view name per line, in display order.
        Dim arquivo As String = pastaprojeto & "\" & pasta & "\ini\" & tabp1 & "\" & vgauge & "_cenarios.ini"

        ' Collects every name in the file, visible or not. The slot pruning below can then tell a
        ' view hidden from this user apart from one that no longer exists.
        Dim nomeslista As New System.Collections.Generic.List(Of String)
        If File.Exists(arquivo) Then
            Dim sr As StreamReader = New StreamReader(arquivo)
            Do While sr.Peek() <> -1
                Dim txt(0 To 0) As String
                txt(0) = sr.ReadLine()
                nomeslista.Add(txt(0))
                Dim incluir As Boolean = False
                If True Or modo <> "desenv" Then
                    ' A private view is shown only when its _permissao value equals the login
                    ' exactly.
                    If Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(txt(0)) & "_privado", "", False, False)) = "True" And Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(txt(0)) & "_permissao", "", False, False)) = form1.xlogin Then
                        incluir = True
                    End If
                    ' A non-private view with an empty _permissao is shown to everyone. Otherwise
                    ' _permissao is a comma list compared entry by entry after trimming: with "u1,
                    ' u2" and login "u2", the second entry " u2" trims to a match and the row is
                    ' shown.
                    If Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(txt(0)) & "_privado", "", False, False)) <> "True" Then
                        Dim xpermissao As String = Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(txt(0)) & "_permissao", "", False, False))
                        If Trim(xpermissao) = "" Then
                            incluir = True
                        Else
                            Dim usup As String() = Split(xpermissao, ",")
                            For o As Integer = 0 To UBound(usup)
                                If Trim(usup(o)) = Trim(form1.xlogin) Then
                                    incluir = True
                                End If
                            Next
                        End If
                    End If
                End If
                If incluir = True Then
                    grid1.Rows.Add(txt)
                Else
                    ' Hidden names stay in file order, so salvar can append them after the visible
                    ' rows.
                    ocultos.Add(txt(0))
                End If
            Loop
            sr.Close()
        End If
        Dim ac, bc, cc, dc As Boolean
        ac = False : bc = False : cc = False : dc = False
        ' Rows named in any of the four slots turn red. The yellow check for the active view runs
        ' after the red ones in the same pass, so a row that is both ends up yellow.
        For i As Integer = 0 To grid1.RowCount - 1
            If grid1.Rows(i).Cells(0).Value = a And a <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ac = True
            End If
            If grid1.Rows(i).Cells(0).Value = b And b <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                bc = True
            End If
            If grid1.Rows(i).Cells(0).Value = c And c <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                cc = True
            End If
            If grid1.Rows(i).Cells(0).Value = d And d <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                dc = True
            End If
            If grid1.Rows(i).Cells(0).Value = Trim(Me.Tag) And Trim(Me.Tag) <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
            End If
        Next
        ' A startup slot whose view did not end up in the grid is deleted. The grid holds only the
        ' views this login may see, so a slot pointing at a view hidden from this user is kept
        ' while the list file names it.
        If ac = False And Trim(a) <> "" And Not nomeslista.Contains(a) Then
            INIDelete(vpath, vgauge, "cen_abrir")
        End If
        If bc = False And Trim(b) <> "" And Not nomeslista.Contains(b) Then
            INIDelete(vpath, vgauge, "cen_abrir2")
        End If
        If cc = False And Trim(c) <> "" And Not nomeslista.Contains(c) Then
            INIDelete(vpath, vgauge, "cen_abrir3")
        End If
        If dc = False And Trim(d) <> "" And Not nomeslista.Contains(d) Then
            INIDelete(vpath, vgauge, "cen_abrir4")
        End If
        ' With a login, the permission controls appear and List6 is filled with every user in
        ' user.mdb next to the executable. Without a login they stay hidden and the grid widens to
        ' the form width minus 50.
        If Trim(form1.xlogin) <> "" Then
            Label2.Visible = True
            List6.Visible = True
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            Button1.Visible = True
            List6.Items.Clear()
            Dim connector As Object = Nothing
            Dim dr As Object = Nothing
            Try
                Dim comando As Object
                Dim base As String = System.Windows.Forms.Application.StartupPath & "\user.mdb"
                ' The literal text "MDBPath" in conexaou is replaced with the database path before
                ' connecting.
                connector = oconexao(Replace(conexaou, "MDBPath", base), "", "", "")
                connector.Open()
                comando = ocommand("Select usuario from " & sqlu, connector, "oledb", "", "", "")
                dr = odatareader(comando, "")
                Do While dr.Read
                    List6.Items.Add(dr.Item(0))
                Loop
                connector.Close()
            Catch ex As Exception
                MessageBox.Show(ActiveForm, ex.Message)
            Finally
                If dr IsNot Nothing Then dr.Close()
                If connector IsNot Nothing Then connector.Close()
            End Try
        Else
            grid1.Width = Me.Width - 50
        End If


    End Sub

    Private Sub SelecionarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarToolStripMenuItem.Click
        ' Clears the cached credentials, so the next vlogin prompts again.
        clogin = ""
        cpass = ""
        Dim xform As Form_ccubex
        ' When the active tab hosts a Form_ccubex, its visible pages are counted. Unless there are
        ' four, the user may open the view on the next page: with 2 visible, page index 2 is shown
        ' and selected.
        If tabp.Controls.Item("form_ccubex") IsNot Nothing Then
            xform = New Form_ccubex
            xform = form1.TabControl1.TabPages(form1.tabpp).Controls.Item("form_ccubex")

            Dim canal As Integer = 0
            For i As Integer = 0 To xform.TabControl1.TabPages.Count - 1
                If xform.TabControl1.TabPages(i).PageVisible Then
                    canal = canal + 1
                End If
            Next
            If canal <> 4 Then
                If MsgBox(acha_idioma("Deseja abrir em nova aba?", Nothing, 0), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    xform.TabControl1.TabPages(canal).PageVisible = True
                    xform.TabControl1.SelectedTabPageIndex = canal
                End If
            End If
        End If
        selecionar(grid1.CurrentRow.Cells(0).Value)
    End Sub
    Sub selecionar(txt As String)
        vcenarios = txt
        ' Hides rather than closes, so the instance and vcenarios remain available to whoever
        ' showed the form. (Mono: a dialog that hides leaves form1 disabled; DialogResult hides it too.)
        Me.DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' A double-click selects directly, with no new-page prompt and without clearing credentials.
    ''' </summary>
    Private Sub grid1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid1.CellContentDoubleClick
        selecionar(grid1.Rows(e.RowIndex).Cells(0).Value)
    End Sub

    ''' <summary>
    ''' Makes the current row a startup view: existing slot entries are blanked first, then the row
    ''' takes the first free slot.
    ''' </summary>
    Private Sub SelecionarParaAbrirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarParaAbrirToolStripMenuItem.Click
        For i As Integer = 0 To grid1.Rows.Count - 1
            ' Every slot now marked red, or held by the yellow active row, is blanked before a free
            ' slot is looked up. This order matters: afterwards qualcenario("i") returns
            ' "cen_abrir", and the chosen row becomes the only startup view.
            If grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.White
                INIWrite(vpath, vgauge, qualcenario(grid1.Rows(i).Cells(0).Value, "e"), "", False)
            ElseIf grid1.Rows(i).DefaultCellStyle.BackColor = Color.Yellow AndAlso qualcenario(grid1.Rows(i).Cells(0).Value, "e") <> "" Then
                INIWrite(vpath, vgauge, qualcenario(grid1.Rows(i).Cells(0).Value, "e"), "", False)
            End If
        Next
        ' Painted red before the lookup; qualcenario("i") then returns the first slot that is
        ' still empty.
        grid1.CurrentRow.DefaultCellStyle.BackColor = Color.Red
        Dim qc As String = qualcenario(grid1.CurrentRow.Cells(0).Value, "i")
        INIWrite(vpath, vgauge, qc, grid1.CurrentRow.Cells(0).Value, False)
        MsgBox("Cenário: " & grid1.CurrentRow.Cells(0).Value & " definido como inicial!")
    End Sub
    ''' <summary>
    ''' Rereads and trims all four slots on each call. "e" returns the first slot whose value equals
    ''' txt, checking cen_abrir through cen_abrir4 in order. "i" returns the first empty slot. For
    ''' example, with slots "A", "", "B", "", "e" for "B" gives cen_abrir3 and "i" gives cen_abrir2.
    ''' With no match, all slots full, or obj Nothing, the function ends without Return and yields
    ''' Nothing.
    ''' </summary>
    Function qualcenario(txt As String, tipo As String) As String
        If obj IsNot Nothing Then
            Dim a, b, c, d As String
            a = Trim(INIRead(vpath, vgauge, "cen_abrir", "", False, False))
            b = Trim(INIRead(vpath, vgauge, "cen_abrir2", "", False, False))
            c = Trim(INIRead(vpath, vgauge, "cen_abrir3", "", False, False))
            d = Trim(INIRead(vpath, vgauge, "cen_abrir4", "", False, False))

            If tipo = "e" Then
                If Trim(a) = Trim(txt) Then
                    Return "cen_abrir"
                End If
                If Trim(b) = Trim(txt) Then
                    Return "cen_abrir2"
                End If
                If Trim(c) = Trim(txt) Then
                    Return "cen_abrir3"
                End If
                If Trim(d) = Trim(txt) Then
                    Return "cen_abrir4"
                End If
            End If
            If tipo = "i" Then
                If Trim(a) = "" Then
                    Return "cen_abrir"
                Else
                    If Trim(b) = "" Then
                        Return "cen_abrir2"
                    Else
                        If Trim(c) = "" Then
                            Return "cen_abrir3"
                        Else
                            If Trim(d) = "" Then
                                Return "cen_abrir4"
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Function

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        ' Clearing both vcenarios and Tag tells the caller nothing was chosen or saved.
        vcenarios = ""
        Me.Tag = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' salvar may already have closed the dialog through selecionar before Close runs.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
        Me.Close()
    End Sub
    Sub salvar()
        ' Nothing is checked or written unless vlogin succeeds.
        If vlogin("") = True Then
            Dim a As Boolean = False
            ' Each cell is trimmed and lowercased, then compared with the label exactly as
            ' acha_idioma returns it. If no row matches, for example after Excluir removed the
            ' default row, salvar stops before the file is rewritten.
            For i As Integer = 0 To grid1.RowCount - 1
                If Trim(LCase(grid1.Rows(i).Cells(0).Value)) = acha_idioma("padrao", Nothing, 0) Then
                    a = True
                    Exit For
                End If
            Next
            If a = False Then
                MsgBox(acha_idioma("Cenário padrão não pode ser excluido!", Nothing, 0))
                Exit Sub
            End If
            Dim txt As String = ""


            ' A visible cen means Novo put the form in new-name mode. The name is compared
            ' case-insensitively against grid rows and ocultos, so a name hidden from this user
            ' still counts as taken.
            If cen.Visible = True Then
                a = False
                For i As Integer = 0 To grid1.RowCount - 1
                    If Trim(LCase(grid1.Rows(i).Cells(0).Value)) = Trim(LCase(cen.Text)) Then
                        a = True
                        Exit For
                    End If
                Next
                For Each oculto As String In ocultos
                    If Trim(LCase(oculto)) = Trim(LCase(cen.Text)) Then a = True
                Next
                If a = True Then
                    MsgBox(acha_idioma("Cenário já existe!", Nothing, 0))
                    Exit Sub
                End If
                ' The new name becomes the tab's active view and is added to the grid, the status
                ' text, Label6 and vcenarios.
                form1.cenario(form1.tabpp, form1.tabpi) = cen.Text
                Dim linha(0) As String
                linha(0) = cen.Text
                grid1.Rows.Add(linha)

                form1.MenuStrip3Text.Text = "Cenário: " & cen.Text
                Label6.Text = cen.Text
                txt = cen.Text
                vcenarios = cen.Text
                cen.Visible = False
                If bionline = True Then
                    SalvarToolStripMenuItem1.Enabled = False
                End If
            Else
                ' Outside new-name mode, cen takes the active view name, so txt is the view that
                ' must still exist at the end.
                cen.Text = form1.cenario(form1.tabpp, form1.tabpi)
                txt = cen.Text
            End If



            ' Rebuilt the same way as in Load so the same list file is overwritten.
            Dim tabp1 As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
            Try
                Dim tabn As Integer = Trim(form1.acha_tabn(tabp.Text))
                If tabn > 0 Then
                    tabp1 = "Tabpage" & Trim(tabn)
                End If
            Catch ex As Exception

            End Try
            Dim arquivo As String = pastaprojeto & "\" & pasta & "\ini\" & tabp1 & "\" & vgauge & "_cenarios.ini"

            ' The list file is overwritten (append False) from the grid, followed by the views
            ' hidden from this user. The default row and blank rows are never written, and rows
            ' removed from the grid disappear from the file.
            Dim file As New System.IO.StreamWriter(arquivo, False)
            For i As Integer = 0 To grid1.RowCount - 1
                If grid1.Rows(i).Cells(0).Value <> acha_idioma("padrao", Nothing, 0) And grid1.Rows(i).Cells(0).Value <> "" Then
                    file.WriteLine(grid1.Rows(i).Cells(0).Value)
                End If
            Next
            For Each oculto As String In ocultos
                file.WriteLine(oculto)
            Next
            file.Close()

            ' When the name is the default label and the default is also the active view, salvar
            ' stops after rewriting the list. No layout is marked for saving and no slot pruning
            ' happens.
            If obj IsNot Nothing And cen.Text = acha_idioma("padrao", Nothing, 0) Then
                If form1.cenario(form1.tabpp, form1.tabpi) = acha_idioma("padrao", Nothing, 0) Then
                    MsgBox(acha_idioma("Cenário Padrão não pode ser salvo..  lista de cenários atualizada!", Nothing, 0), vbInformation)
                    Exit Sub
                End If
            End If


            ' salvar only sets vcenarios and sets Tag to "salvar". ar is used only in the message.
            ' The .lt layout file itself is written by Salvar or by the cube form when this form
            ' closes.
            If Trim(cen.Text) <> "" Then
                If obj IsNot Nothing Then

                    Dim inome As String = INIRead(vpath, obj.Name, "nomeinterno", "", False, False)


                    Dim ar As String = form1.caminhocubo & "\" & inome + "\" & cen.Text + ".lt"

                    Try
                        vcenarios = cen.Text
                        Me.Tag = "salvar"
                    Catch ex As Exception
                        MessageBox.Show(ActiveForm, "Erro ao salvar " & ex.Message, projeto, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' The status line shows the active view and the current date and time.
                    form1.statusfiltros.Text = "Cenário ativo: " & form1.cenario(form1.tabpp, form1.tabpi) & " salvo: " & Now()
                    MessageBox.Show(ActiveForm, "Cenário " & ar & " salvo com sucesso!", projeto, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

                End If
            End If
            ' Repeats Load's colouring, but pruning checks ocultos instead of nomeslista. A slot
            ' naming a hidden view is kept, while a slot naming a row just deleted from the grid
            ' is removed: if cen_abrir2 holds "X" and X was excluded, cen_abrir2 is deleted.
            Dim a1, a2, a3, a4 As String
            a1 = INIRead(vpath, vgauge, "cen_abrir")
            a2 = INIRead(vpath, vgauge, "cen_abrir2")
            a3 = INIRead(vpath, vgauge, "cen_abrir3")
            a4 = INIRead(vpath, vgauge, "cen_abrir4")
            Dim a1c, a2c, a3c, a4c As Boolean
            a1c = False : a2c = False : a3c = False : a4c = False
            For i As Integer = 0 To grid1.RowCount - 1
                If grid1.Rows(i).Cells(0).Value = a1 And a1 <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    a1c = True
                End If
                If grid1.Rows(i).Cells(0).Value = a2 And a2 <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    a2c = True
                End If
                If grid1.Rows(i).Cells(0).Value = a3 And a3 <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    a3c = True
                End If
                If grid1.Rows(i).Cells(0).Value = a4 And a4 <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    a4c = True
                End If
                If grid1.Rows(i).Cells(0).Value = Trim(Me.Tag) And Trim(Me.Tag) <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                End If
            Next
            If a1c = False And Trim(a1) <> "" And Not ocultos.Contains(a1) Then
                INIDelete(vpath, vgauge, "cen_abrir")
            End If
            If a2c = False And Trim(a2) <> "" And Not ocultos.Contains(a2) Then
                INIDelete(vpath, vgauge, "cen_abrir2")
            End If
            If a3c = False And Trim(a3) <> "" And Not ocultos.Contains(a3) Then
                INIDelete(vpath, vgauge, "cen_abrir3")
            End If
            If a4c = False And Trim(a4) <> "" And Not ocultos.Contains(a4) Then
                INIDelete(vpath, vgauge, "cen_abrir4")
            End If
            ' After cen is cleared, the view from txt must still be in the grid. If it was
            ' deleted, credentials are cleared and the default view is selected, which closes the
            ' dialog with OK.
            cen.Text = ""
            a = False
            For i As Integer = 0 To grid1.RowCount - 1
                If Trim(LCase(grid1.Rows(i).Cells(0).Value)) <> "" And Trim(LCase(grid1.Rows(i).Cells(0).Value)) = Trim(LCase(txt)) Then
                    a = True
                    Exit For
                End If
            Next
            If a = False Then
                MsgBox(acha_idioma("Atenção, cenário atual foi excluído, o cenário PADRAO será reaberto!", Nothing, 0), vbInformation)
                clogin = ""
                cpass = ""
                selecionar(acha_idioma("padrao", Nothing, 0))
            End If
            ' Restores the menu items that Novo hid.
            SelecionarToolStripMenuItem.Visible = True
            SelecionarParaAbrirToolStripMenuItem.Visible = True
            NovoToolStripMenuItem.Visible = True
            RenomearToolStripMenuItem.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Enters new-name mode. The name typed into cen is validated and added only when salvar runs.
    ''' </summary>
    Private Sub NovoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovoToolStripMenuItem.Click
        If bionline Then
            MsgBox(acha_idioma("Atenção, inicie a partir de agora a construção do novo cenário, até agora você utilizou o cenário: ", Nothing, 0) + form1.cenario(form1.tabpp, form1.tabpi))
        End If
        cen.Visible = True
        cen.Focus()
        Label3.Visible = True
        SelecionarToolStripMenuItem.Visible = False
        SelecionarParaAbrirToolStripMenuItem.Visible = False
        NovoToolStripMenuItem.Visible = False
        RenomearToolStripMenuItem.Visible = False
        If bionline = True Then
            SalvarToolStripMenuItem1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' List6 is enabled only while RadioButton1 is checked. Both handlers test RadioButton1, so a
    ''' change to either button gives the same result.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            List6.Enabled = True
        Else
            List6.Enabled = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked Then
            List6.Enabled = True
        Else
            List6.Enabled = False
        End If
    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Stores the control that salvar, Renomear and Salvar work on. The parameterless constructor
    ''' leaves obj Nothing.
    ''' </summary>
    Sub New(obj1 As Object)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        obj = obj1
    End Sub

    ''' <summary>
    ''' Loads the clicked name into cen and shows its privacy with the radio buttons. Users listed
    ''' in _permissao are preselected only when _privado has any value. While cen is hidden, salvar
    ''' later replaces this text with the active view name.
    ''' </summary>
    Private Sub grid1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        cen.Text = grid1.CurrentCell.Value
        List6.ClearSelected()
        Dim privado As String = Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(cen.Text) & "_privado", "", False, False))
        If privado = "True" Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If
        Dim permissao As String = Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(cen.Text) & "_permissao", "", False, False))
        If Trim(permissao) <> "" Then
            Dim listaUsup = Split(permissao, ",")
            If Trim(privado) <> "" Then
                Dim usup As String() = Split(permissao, ",")
                For i As Integer = 0 To UBound(usup)
                    For i2 As Integer = 0 To List6.Items.Count - 1
                        If Trim(List6.Items(i2)) = Trim(usup(i)) Then
                            List6.SetSelected(i2, True)
                        End If
                    Next
                Next
            End If
        End If
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs)
        salvar()
        ' vcenarios is cleared after salvar, so the caller receives no name from this close.
        vcenarios = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes permissions for the current row. For a public view, _permissao becomes the selected
    ''' users joined by commas (u1 and u3 selected gives "u1,u3"), and an empty selection gives "",
    ''' which Load treats as visible to all. For a private view, _permissao is just this login.
    ''' _dono always becomes this login, and _privado gets the checked state as "True" or "False",
    ''' the text Load compares against.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If List6.Visible Then
            Dim cen1 As String = grid1.CurrentRow.Cells(0).Value

            Dim txt1 As String = ""
            For i As Integer = 0 To List6.Items.Count - 1
                If List6.GetSelected(i) = True Then
                    If txt1 <> "" Then
                        txt1 = txt1 & ","
                    End If
                    txt1 = txt1 & List6.Items(i)
                End If
            Next
            If RadioButton1.Checked Then
                INIWrite(vpath, projeto & "_" & vgauge, cen1 & "_permissao", txt1, False)
            Else
                INIWrite(vpath, projeto & "_" & vgauge, cen1 & "_permissao", form1.xlogin, False)
            End If
            INIWrite(vpath, projeto & "_" & vgauge, cen1 & "_dono", form1.xlogin, False)
            INIWrite(vpath, projeto & "_" & vgauge, cen1 & "_privado", RadioButton2.Checked, False)
            MsgBox(acha_idioma("Permissão alterada", Nothing, 0), MsgBoxStyle.Information)
        End If

    End Sub

    ''' <summary>
    ''' Returns True unless the mode is not "desenv" and logincenario is "True". In that case the
    ''' credentials are checked against the view's _criador/_criadorpass keys, where the view is
    ''' cen's text in new-name mode and the active view otherwise.
    ''' </summary>
    Public Function vlogin(n As String) As Boolean
        vlogin = True
        If modo <> "desenv" Then
            If Trim(INIRead(vpath, vgauge, "logincenario")) = "True" Then

                ' The login defaults to form1.xlogin, but a blank cached password still triggers
                ' the prompts.
                If Trim(form1.xlogin) <> "" Then
                    clogin = form1.xlogin
                End If

                Dim nomececin As String = ""
                If cen.Visible = True Then
                    nomececin = cen.Text
                Else
                    nomececin = form1.cenario(form1.tabpp, form1.tabpi)
                End If

                If Trim(clogin) = "" Or Trim(cpass) = "" Then
                    ' Repeats until both fields are non-empty. The only way out with False is a
                    ' blank login followed by Yes. Answering No goes on to the password prompt and
                    ' loops again.
                    Do
                        Dim msg1 As String = "Informe"
                        ' The prompt says "Crie" only when no login is known and the view has no
                        ' creator yet.
                        If Trim(clogin) = "" And Trim(INIRead(vpath, vgauge, nomececin & "_criador")) = "" Then
                            msg1 = "Crie"
                        End If
                        clogin = InputBox(msg1 & " login para alterar cenários: ", "Login")
                        If Trim(clogin) = "" Then
                            If MsgBox(acha_idioma("Atenção, se não houver login, o cenário não será salvo, deseja cancelar?", Nothing, 0), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                vlogin = False
                                Exit Function
                            End If
                        End If
                        cpass = InputBox(acha_idioma("Informe senha para alterar cenários: ", Nothing, 0), "Senha")
                        If Trim(clogin) = "" Or Trim(cpass) = "" Then
                            MsgBox(acha_idioma("Login e senha requeridos!", Nothing, 0), MsgBoxStyle.Exclamation)
                        End If
                    Loop While Trim(clogin) = "" Or Trim(cpass) = ""
                End If
                ' Once a view has a creator, any mismatch in login or password clears the cache
                ' and returns False. Without a creator, the first credentials entered become the
                ' creator, and the password is written with the same True flag used when reading
                ' it.
                If Trim(INIRead(vpath, vgauge, nomececin & "_criador")) <> "" Then
                    If Trim(INIRead(vpath, vgauge, nomececin & "_criador")) <> clogin Or Trim(INIRead(vpath, vgauge, nomececin & "_criadorpass", "", True, False)) <> cpass Then
                        MsgBox(acha_idioma("Não autorizado!", Nothing, 0), MsgBoxStyle.Exclamation)
                        clogin = ""
                        cpass = ""
                        vlogin = False
                    End If

                Else
                    INIWrite(vpath, vgauge, nomececin & "_criador", clogin, False)
                    INIWrite(vpath, vgauge, nomececin & "_criadorpass", cpass, True)
                End If
            End If
        End If
    End Function

    Private Sub ResetarLoginESenhaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetarLoginESenhaToolStripMenuItem.Click
        ' Clears the cache so the next vlogin prompts again.
        clogin = ""
        cpass = ""
        MsgBox(acha_idioma("Login e senha limpos!", Nothing, 0), MsgBoxStyle.Information)
    End Sub

    Private Sub RenomearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenomearToolStripMenuItem.Click
        ' The lowercased cell is compared with the label as returned, the same test salvar uses.
        If LCase(grid1.CurrentCell.Value) = acha_idioma("padrao", Nothing, 0) Then
            MsgBox(acha_idioma("Cenário padrão não pode ser renomeado!", Nothing, 0), MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim tabp1 As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim tabn As Integer = Trim(form1.acha_tabn(tabp.Text))
            If tabn > 0 Then
                tabp1 = "Tabpage" & Trim(tabn)
            End If
        Catch ex As Exception

        End Try
        Dim caminho As String = ""
        Dim novonome As String = InputBox("Novo nome: ")
        Dim novocaminho As String = ""
        ' An empty new name does nothing. The conflict check compares paths case-insensitively, so
        ' a rename that only changes case is allowed even though the file exists.
        If Trim(novonome) <> "" Then
            Dim antigo As String = grid1.CurrentCell.Value
            Dim inome As String = INIRead(vpath, obj.Name, "nomeinterno", "", False, False)
            caminho = form1.caminhocubo & "\" & inome & "\" & grid1.CurrentCell.Value & ".lt"
            novocaminho = form1.caminhocubo & "\" & inome & "\" + novonome + ".lt"
            If File.Exists(novocaminho) And LCase(caminho) <> LCase(novocaminho) Then
                MsgBox(acha_idioma("Cenário já existe!", Nothing, 0))
                Exit Sub
            End If
            ' The active view takes the new name only when it is the row renamed.
            If Trim(form1.cenario(form1.tabpp, form1.tabpi)) = Trim(antigo) Then
                form1.cenario(form1.tabpp, form1.tabpi) = novonome
            End If
            ' Only the grid is changed here. The list file picks up the new name at the next
            ' salvar, while the .lt file is moved immediately when it exists.
            grid1.CurrentCell.Value = novonome
            cen.Text = novonome
            If File.Exists(caminho) Then
                File.Move(caminho, novocaminho)
            End If
            ' The view's privacy and permission keys follow it to the new name.
            For Each sufixo As String In New String() {"_privado", "_permissao", "_dono"}
                Dim valor As String = INIRead(vpath, projeto & "_" & vgauge, Trim(antigo) & sufixo, "", False, False)
                ' Empty values are skipped, and so are names that are equal ignoring case, so a
                ' case-only rename leaves the keys untouched.
                If Trim(valor) <> "" And LCase(Trim(antigo)) <> LCase(Trim(novonome)) Then
                    INIWrite(vpath, projeto & "_" & vgauge, Trim(novonome) & sufixo, valor, False)
                    INIDelete(vpath, projeto & "_" & vgauge, Trim(antigo) & sufixo)
                End If
            Next
        End If
    End Sub

    Private Sub grid1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles grid1.RowsRemoved

    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
        ' The cube form writes the layout when this form closes with vcenarios set; Salvar keeps it open, so it is written here.
        If Me.Tag = "salvar" And vcenarios <> "" Then obj.FindForm().SaveLayout(form1.caminhocubo & "\" & INIRead(vpath, obj.Name, "nomeinterno", "", False, False) & "\" & vcenarios & ".lt")
        ' Cleared after writing, so a later close does not hand this name back.
        vcenarios = ""
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        If MsgBox("Confirma exclusão?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Removes the row of the first selected cell, then rewrites the file. If salvar stops
            ' (vlogin fails or the default row was removed), the row is gone from the grid but the
            ' file is unchanged.
            grid1.Rows.Remove(grid1.Rows(grid1.SelectedCells(0).RowIndex))
            salvar()
        End If
    End Sub
End Class
