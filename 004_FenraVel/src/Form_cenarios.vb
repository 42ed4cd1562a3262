' Lists the saved views of one tile for the active tab and lets the user open one, mark up to four
' as startup views, create, rename or delete views, and set who may see each one. Load builds the
' grid from the view files on disk and filters them by the permission keys. It colours startup
' rows red and the active view yellow, and clears startup slots whose view no longer exists. Every
' change goes through salvar, which is guarded by vlogin and rewrites the tile's list file from
' the grid. vcenarios carries the chosen or saved name out of the form, and DialogResult OK ends
' the dialog. clogin and cpass live outside the form, so vlogin prompts only while either one is
' blank.
Imports System.IO
Imports DevExpress.XtraPivotGrid
Public Class form_cenarios
    ''' <summary>
    ''' Name of the view picked or saved. Empty means no choice: selecionar and salvar set it, while
    ''' Sair and the Salvar menu clear it.
    ''' </summary>
    Public vcenarios As String = ""
    ''' <summary>
    ''' The control whose views are handled. A PivotGridControl uses .ini files named after obj.Name
    ''' in the tab folder. Any other object is handled as a cube with .lt layouts in its nomeinterno
    ''' folder.
    ''' </summary>
    Public obj As Object = Nothing
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Same as the parameterless constructor, but it keeps the control whose views are managed.
    ''' </summary>
    Public Sub New(obj1 As Object)
        InitializeComponent()
        obj = obj1
    End Sub
    ''' <summary>
    ''' When True, creating a view warns which view was in use, and the Salvar item is turned off
    ''' after the new view is saved until Novo turns it on again.
    ''' </summary>
    Public bionline As Boolean = False
    Private Sub form_cenarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        gtela = "Cenários BI"
        Module1.manual_translate(Me, gtela)
        Module1.tutorial(MenuStrip1, gtela)
        Module1.idioma(Me, gtela)

        Me.Text = "Cenários Favoritos"
        Me.Icon = nform.Icon
        ' Outside "desenv" mode, the reset item appears only when the tile's logincenario key
        ' reads "True".
        If modo <> "desenv" Then
            If Trim(INIRead(vpath, vgauge, "logincenario")) = "True" Then
                ResetarLoginESenhaToolStripMenuItem.Visible = True
            End If
        End If

        ' With no active view name, the form opens in creation mode. The cen box is shown and
        ' focused, and the select, open, new and rename items stay hidden until salvar has run.
        If Trim(nform.cenario(nform.tabpp, nform.tabpi)) = "" Then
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
        ' User deletion is blocked only when admexcluir is "True", pot is not "S" and someone is
        ' logged in. Otherwise a user delete reaches grid1_UserDeletingRow, which cancels it and
        ' calls excluir.
        If Trim(INIRead(vpath, vgauge, "admexcluir")) = "True" And GlobalVariables.pot <> "S" And Trim(nform.xlogin) <> "" Then
            grid1.AllowUserToDeleteRows = False
        Else
            grid1.AllowUserToDeleteRows = True
        End If
        grid1.ReadOnly = False

        ' This handler has no Handles clause and is attached only here. It copies a clicked name
        ' into cen and loads its permission settings.
        AddHandler Me.grid1.CellContentClick, AddressOf Me.grid1_CellContentClick
        Me.Label6.Text = nform.cenario(nform.tabpp, nform.tabpi)
        ' Tag holds the active view name so its row can be painted yellow. salvar may later set it
        ' to "salvar", and Sair empties it.
        Me.Tag = Me.Label6.Text
        vcenarios = ""
        ' The padrao row is always row 0, added before the disk scan. salvar will not run without
        ' it and never writes it to the list file.
        Dim anArray = New String() {acha_idioma("padrao", Nothing, 0)}
        grid1.Rows.Add(anArray)
        Dim vtabid As String = pasta_aba()
        ' Four startup slots per tile, cen_abrir to cen_abrir4, each holding one view name or
        ' nothing.
        Dim cen_a As String = INIRead(vpath, vgauge, "cen_abrir")
        Dim cen_a2 As String = INIRead(vpath, vgauge, "cen_abrir2")
        Dim cen_a3 As String = INIRead(vpath, vgauge, "cen_abrir3")
        Dim cen_a4 As String = INIRead(vpath, vgauge, "cen_abrir4")

        Dim filename As String
        filename = pastaprojeto + "\cenarios\" & pasta & "\ini\" & vtabid & "\" & vgauge & "_cenarios.ini"

        'Get the info from the drive
        Dim dir As New DirectoryInfo(pastaprojeto & "\cenarios\" & pasta & "\ini\" & vtabid)
        Dim vnomesdisco As New System.Collections.Generic.List(Of String)
        ' Create makes the folder on first use, so EnumerateFiles has a folder to scan. It does
        ' nothing when the folder already exists.
        dir.Create()
        Dim fileList = From f In dir.EnumerateFiles(vgauge & "_*.ini")

        For Each arq As FileInfo In fileList
            ' Helper files are skipped by a case-insensitive substring test: any name containing
            ' _filter, _padrao or _cenarios.
            If InStr(LCase(arq.Name), "_filter") = 0 And InStr(LCase(arq.Name), "_padrao") = 0 And InStr(LCase(arq.Name), "_cenarios") = 0 Then
                Dim vv1 = arq.Name
                ' Mid from position 6 drops the first five characters, and the name ends before
                ' the first dot. For example, "abcd_vendas.ini" gives "vendas.ini" and then
                ' "vendas". A view name that contains a dot is cut at that dot.
                vv1 = Mid(vv1, 6)
                Dim vp = InStr(vv1, ".")
                If vp > 0 Then
                    vv1 = Mid(vv1, 1, vp - 1)
                    ' Every view name found on disk is collected, whether or not this user may see
                    ' it, for the slot pruning below.
                    vnomesdisco.Add(vv1)
                    Dim anArray2 = New String() {vv1}
                    Dim privado As Boolean = False
                    If 1 = 1 Or modo <> "desenv" Then
                        ' A view is shown when it is private and its _permissao equals the current
                        ' login. A non-private view is shown when _permissao is empty, or when a
                        ' trimmed entry of its comma list equals the trimmed login. For example,
                        ' "u1, u2" with login "u2" matches on the second entry. Private views of
                        ' other users stay hidden.
                        If Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(anArray2(0)) & "_privado", "", False, False)) = "True" And Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(anArray2(0)) & "_permissao", "", False, False)) = nform.xlogin Then
                            privado = True
                        End If

                        If Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(anArray2(0)) & "_privado", "", False, False)) <> "True" Then
                            Dim permissao As String = Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(anArray2(0)) & "_permissao", "", False, False))
                            If Trim(permissao) = "" Then

                                privado = True
                            Else
                                Dim aarr As String() = Split(permissao, ",")
                                For a = 0 To UBound(aarr)
                                    If Trim(aarr(a)) = Trim(nform.xlogin) Then
                                        privado = True
                                    End If
                                Next
                            End If
                        End If
                    End If
                    If privado Then
                        grid1.Rows.Add(anArray2)
                    End If
                End If
            End If
        Next
        Dim ap As Boolean = False
        Dim an As Boolean = False
        Dim ai As Boolean = False
        Dim ai4 As Boolean = False
        ' Each row is tested against all four slots and then against Tag. One name can fill
        ' several slots, and the yellow of the active view wins over red because it is applied
        ' last.
        For i As Integer = 0 To grid1.RowCount - 1
            If grid1.Rows(i).Cells(0).Value = cen_a And cen_a <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ap = True
            End If
            If grid1.Rows(i).Cells(0).Value = cen_a2 And cen_a2 <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                an = True
            End If
            If grid1.Rows(i).Cells(0).Value = cen_a3 And cen_a3 <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ai = True
            End If
            If grid1.Rows(i).Cells(0).Value = cen_a4 And cen_a4 <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ai4 = True
            End If
            If grid1.Rows(i).Cells(0).Value = Trim(Me.Tag) And Trim(Me.Tag) <> "" Then
                grid1.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
            End If
        Next
        ' A startup slot whose name was not found among the listed rows is deleted from the INI.
        ' The grid holds only the views this user may see, so a slot naming a view hidden from
        ' this user is kept while a view file of that name exists.
        If ap = False And Trim(cen_a) <> "" And Not vnomesdisco.Contains(cen_a) Then
            INIDelete(vpath, vgauge, "cen_abrir")
        End If
        If an = False And Trim(cen_a2) <> "" And Not vnomesdisco.Contains(cen_a2) Then
            INIDelete(vpath, vgauge, "cen_abrir2")
        End If

        If ai = False And Trim(cen_a3) <> "" And Not vnomesdisco.Contains(cen_a3) Then
            INIDelete(vpath, vgauge, "cen_abrir3")
        End If

        If ai4 = False And Trim(cen_a4) <> "" And Not vnomesdisco.Contains(cen_a4) Then
            INIDelete(vpath, vgauge, "cen_abrir4")
        End If
        ' With a login, the permission panel is shown and List6 is filled with user names from the
        ' user database. Without one, the grid takes the freed width.
        If Trim(nform.xlogin) <> "" Then
            Label2.Visible = True
            List6.Visible = True
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            Button1.Visible = True
            List6.Items.Clear()
            Dim conu As Object = Nothing
            Dim sqlus As Object = Nothing
            Try
                conu = oconexao(conexaou, "", tipou, "", "")
                ' The user query comes from the queryuc key, passed through decifrar. When it is
                ' blank, a default select ordered by usuario is used. The first column of each row
                ' goes through decifrar into List6.
                Dim sqlcampo As String = decifrar(INIRead(sPath1, "section", "queryuc", "", False, False))
                If Trim(sqlcampo) = "" Then
                    sqlcampo = "Select * from " & sqlu & " order by usuario"
                End If
                grava_log("cenario", sqlcampo, conexaou & "/" & tipou, "")
                sqlus = ExecutaSQLDataReader(sqlcampo, conexaou, tipou, False, conu, "")
                While sqlus.Read()
                    List6.Items.Add(decifrar(sqlus(0)))
                End While
                conu.Close()
            Catch ex As Exception
                MessageBox.Show(Form.ActiveForm, ex.Message)
            Finally
                If sqlus IsNot Nothing Then sqlus.Close()
                If conu IsNot Nothing Then conu.Close()
            End Try
        Else
            grid1.Width = Me.Width - 50
        End If
    End Sub
    Private Sub SelecionarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarToolStripMenuItem.Click
        ' Blanking the credentials makes the next change in this session ask for login and
        ' password again.
        clogin = ""
        cpass = ""
        selecionar(grid1.CurrentRow.Cells(0).Value)
    End Sub
    ''' <summary>
    ''' Returns a view name to the caller: vcenarios holds the name, and setting DialogResult ends a
    ''' modal ShowDialog.
    ''' </summary>
    Public Sub selecionar(txt As String)
        vcenarios = txt
        Me.DialogResult = DialogResult.OK ' Mono: a dialog that hides leaves form1 disabled; DialogResult hides it too
    End Sub

    Private Sub grid1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid1.CellContentDoubleClick
        selecionar(grid1.Rows(e.RowIndex).Cells(0).Value)
    End Sub

    ''' <summary>
    ''' Toggles the startup mark of the current row. For a pivot grid whose salvarpadrao key is
    ''' "True", this is refused outside "desenv" mode.
    ''' </summary>
    Private Sub SelecionarParaAbrirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarParaAbrirToolStripMenuItem.Click
        If obj IsNot Nothing Then
            If TypeOf obj Is PivotGridControl Then

                If Trim(INIRead(vpath, obj.Name, "salvarpadrao", "", False, False)) = "True" And modo <> "desenv" Then
                    MsgBox(acha_idioma("Cenário Inicial não pode ser alterado!", Nothing, 0), MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
        End If
        Dim vnomeatual As String = grid1.CurrentRow.Cells(0).Value
        ' The "e" lookup finds the slot that already holds this name. It is Nothing when no slot
        ' matches or when obj is Nothing.
        Dim vslot As String = qualcenario(vnomeatual, "e")
        ' A red row, or a row whose name is in its slot, is unmarked by writing an empty value to
        ' the slot. Otherwise the row is marked in a free slot. For a pivot grid there is only
        ' cen_abrir, so marking a new row replaces the stored name.
        If grid1.CurrentRow.DefaultCellStyle.BackColor = Color.Red Or (Trim(vnomeatual) <> "" AndAlso vslot IsNot Nothing AndAlso Trim(INIRead(vpath, vgauge, vslot, "", False, False)) = Trim(vnomeatual)) Then
            grid1.CurrentRow.DefaultCellStyle.BackColor = Color.White
            INIWrite(vpath, vgauge, vslot, "", False)
        Else
            ' With no free slot (or no object) qualcenario gives Nothing, and a write with no key
            ' would clear the tile's whole section.
            Dim txtt As String = qualcenario(grid1.CurrentRow.Cells(0).Value, "i")
            If Trim(txtt) <> "" Then
                grid1.CurrentRow.DefaultCellStyle.BackColor = Color.Red
                INIWrite(vpath, vgauge, txtt, grid1.CurrentRow.Cells(0).Value, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Picks a startup slot key. A pivot grid always gets cen_abrir whatever tipo is. Otherwise,
    ''' "e" returns the first of the four slots whose trimmed value equals txt, and "i" returns the
    ''' first empty slot. For example, with slots "A", "", "C", "", tipo "i" gives cen_abrir2 and
    ''' "e" with "C" gives cen_abrir3. No match, an unknown tipo or a missing obj returns Nothing.
    ''' </summary>
    Public Function qualcenario(txt As String, tipo As String) As String
        If obj IsNot Nothing Then
            If TypeOf obj Is PivotGridControl Then
                Return "cen_abrir"
            Else
                Dim cen_a As String = Trim(INIRead(vpath, vgauge, "cen_abrir", "", False, False))
                Dim cen_a2 As String = Trim(INIRead(vpath, vgauge, "cen_abrir2", "", False, False))
                Dim cen_a3 As String = Trim(INIRead(vpath, vgauge, "cen_abrir3", "", False, False))
                Dim cen_a4 As String = Trim(INIRead(vpath, vgauge, "cen_abrir4", "", False, False))
                ' With a blank txt, "e" matches the first empty slot.
                If tipo = "e" Then
                    If Trim(cen_a) = Trim(txt) Then
                        Return "cen_abrir"
                    End If
                    If Trim(cen_a2) = Trim(txt) Then
                        Return "cen_abrir2"
                    End If
                    If Trim(cen_a3) = Trim(txt) Then
                        Return "cen_abrir3"
                    End If
                    If Trim(cen_a4) = Trim(txt) Then
                        Return "cen_abrir4"
                    End If
                End If
                If tipo = "i" Then
                    If Trim(cen_a) = "" Then
                        Return "cen_abrir"
                    Else
                        If Trim(cen_a2) = "" Then
                            Return "cen_abrir2"
                        Else
                            If Trim(cen_a3) = "" Then
                                Return "cen_abrir3"
                            Else
                                If Trim(cen_a4) = "" Then
                                    Return "cen_abrir4"
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Clearing vcenarios and Tag makes the close report no choice.
    ''' </summary>
    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        vcenarios = ""
        Me.Tag = ""
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click

        salvar()

        Me.Close()
    End Sub
    Public Sub salvar()
        ' When vlogin fails, nothing is written: not the list, not the layout, not the slots.
        If vlogin("") = True Then
            Dim achou As Boolean = False
            For i As Integer = 0 To grid1.RowCount - 1
                ' The padrao row must still be in the grid. When it has been removed, the method
                ' stops before the list file is rewritten.
                If Trim(LCase(grid1.Rows(i).Cells(0).Value)) = acha_idioma("padrao", Nothing, 0) Then
                    achou = True
                    Exit For
                End If
            Next
            If achou = False Then
                MsgBox(acha_idioma("Cenário padrão não pode ser excluido!", Nothing, 0))
                Exit Sub
            End If
            Dim vcen As String = ""
            ' In creation mode, a name already in the grid is refused, ignoring case and
            ' surrounding spaces. The new name becomes the active view in nform, a new row, the
            ' label text and the menu caption.
            If cen.Visible = True Then
                achou = False
                For i As Integer = 0 To grid1.RowCount - 1
                    If Trim(LCase(grid1.Rows(i).Cells(0).Value)) = Trim(LCase(cen.Text)) Then
                        achou = True
                        Exit For
                    End If
                Next
                If achou = True Then
                    MsgBox(acha_idioma("Cenário já existe!", Nothing, 0))
                    Exit Sub
                End If
                nform.cenario(nform.tabpp, nform.tabpi) = cen.Text
                Dim anArray = New String() {cen.Text}
                grid1.Rows.Add(anArray)
                nform.MenuStrip3Text.Text = "Cenário: " & cen.Text
                Me.Label6.Text = cen.Text
                vcen = cen.Text
                vcenarios = cen.Text
                cen.Visible = False
                If bionline = True Then
                    SalvarToolStripMenuItem1.Enabled = False
                End If
            Else
                ' Outside creation mode, the save targets the active view.
                cen.Text = nform.cenario(nform.tabpp, nform.tabpi)
                vcen = cen.Text
            End If

            Dim vtabid As String = pasta_aba()
            Dim filename As String
            filename = pastaprojeto & "\cenarios\" & pasta & "\ini\" & vtabid & "\" & vgauge & "_cenarios.ini"
            ' The list file is overwritten with one name per line, in grid order, leaving out
            ' padrao and blank rows.
            Dim writer As New System.IO.StreamWriter(filename, False)

            For i As Integer = 0 To grid1.RowCount - 1
                If grid1.Rows(i).Cells(0).Value <> acha_idioma("padrao", Nothing, 0) And grid1.Rows(i).Cells(0).Value <> "" Then
                    writer.WriteLine(grid1.Rows(i).Cells(0).Value)
                End If
            Next
            writer.Close()
            ' Saving the padrao view itself is refused after the list has been written. For a
            ' pivot grid this applies only when salvarpadrao is "True" outside "desenv"; for other
            ' objects it applies when the active name is padrao.
            If obj IsNot Nothing And cen.Text = acha_idioma("padrao", Nothing, 0) Then
                If TypeOf obj Is PivotGridControl Then
                    If Trim(INIRead(vpath, obj.Name, "salvarpadrao", "", False, False)) = "True" And modo <> "desenv" Then
                        MsgBox(acha_idioma("Cenário Padrão não pode ser salvo.. lista de cenários atualizada!", Nothing, 0), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Else
                    If nform.cenario(nform.tabpp, nform.tabpi) = acha_idioma("padrao", Nothing, 0) Then
                        MsgBox(acha_idioma("Cenário Padrão não pode ser salvo..  lista de cenários atualizada!", Nothing, 0), MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            End If
            ' A pivot grid layout is saved at once through nform.salvar_cenario. For other objects
            ' no file is written here: vcenarios and Tag = "salvar" mark the save, and al is used
            ' only in the message.
            If Trim(cen.Text) <> "" Then
                If obj IsNot Nothing Then
                    If TypeOf obj Is PivotGridControl Then
                        Dim pgc1 As PivotGridControl
                        pgc1 = obj
                        nform.salvar_cenario(cen.Text, "", pgc1)

                        MessageBox.Show(Form.ActiveForm, "Lista de cenários salva com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else

                        Dim nomeinterno As String = INIRead(vpath, obj.Name, "nomeinterno", "", False, False)
                        Dim al As String = pastaprojeto & "\BI\" & nomeinterno & "\" & cen.Text & ".lt"
                        Try
                            vcenarios = cen.Text
                            Me.Tag = "salvar"
                        Catch ex As Exception
                            MessageBox.Show(Form.ActiveForm, "Erro ao salvar " & ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        ' The status line shows the active view and the time of the save.
                        nform.statusfiltros.Text = "Cenário ativo: " & nform.cenario(nform.tabpp, nform.tabpi) & " salvo: " & CStr(Now)
                        MessageBox.Show(Form.ActiveForm, "Cenário " & al & " salvo com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
            ' Repaints the startup and active rows from the slots now stored, as load does.
            Dim cen_a As String = INIRead(vpath, vgauge, "cen_abrir")
            Dim cen_a2 As String = INIRead(vpath, vgauge, "cen_abrir2")

            Dim cen_a3 As String = INIRead(vpath, vgauge, "cen_abrir3")
            Dim cen_a4 As String = INIRead(vpath, vgauge, "cen_abrir4")
            Dim ap As Boolean = False
            Dim an As Boolean = False
            Dim ai As Boolean = False
            Dim ai4 As Boolean = False
            For i As Integer = 0 To grid1.RowCount - 1
                If grid1.Rows(i).Cells(0).Value = cen_a And cen_a <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    ap = True
                End If
                If grid1.Rows(i).Cells(0).Value = cen_a2 And cen_a2 <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    an = True
                End If
                If grid1.Rows(i).Cells(0).Value = cen_a3 And cen_a3 <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    ai = True
                End If
                If grid1.Rows(i).Cells(0).Value = cen_a4 And cen_a4 <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    ai4 = True
                End If
                If grid1.Rows(i).Cells(0).Value = Trim(Me.Tag) And Trim(Me.Tag) <> "" Then
                    grid1.Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                End If
            Next
            ' As at load, a slot naming a view hidden from this user is kept while its file exists.
            Dim vpastacen As String = pastaprojeto & "\cenarios\" & pasta & "\ini\" & vtabid & "\" & vgauge & "_"
            If ap = False And Trim(cen_a) <> "" And Not File.Exists(vpastacen & cen_a & ".ini") Then
                INIDelete(vpath, vgauge, "cen_abrir")
            End If
            If an = False And Trim(cen_a2) <> "" And Not File.Exists(vpastacen & cen_a2 & ".ini") Then
                INIDelete(vpath, vgauge, "cen_abrir2")
            End If
            If ai = False And Trim(cen_a3) <> "" And Not File.Exists(vpastacen & cen_a3 & ".ini") Then
                INIDelete(vpath, vgauge, "cen_abrir3")
            End If
            If ai4 = False And Trim(cen_a4) <> "" And Not File.Exists(vpastacen & cen_a4 & ".ini") Then
                INIDelete(vpath, vgauge, "cen_abrir4")
            End If

            ' vcen still holds the view targeted at the start. If no grid row carries it any more,
            ' the padrao view is chosen through selecionar, which also closes the dialog with OK.
            cen.Text = ""
            achou = False
            For i As Integer = 0 To grid1.RowCount - 1
                If Trim(LCase(grid1.Rows(i).Cells(0).Value)) <> "" And Trim(LCase(grid1.Rows(i).Cells(0).Value)) = Trim(LCase(vcen)) Then
                    achou = True
                    Exit For
                End If
            Next
            If achou = False Then
                MsgBox(acha_idioma("Atenção, cenário atual foi excluído, o cenário PADRAO será reaberto!", Nothing, 0), MsgBoxStyle.Information)
                clogin = ""
                cpass = ""
                selecionar(acha_idioma("padrao", Nothing, 0))
            End If
            ' Leaves creation mode by showing the list actions again.
            SelecionarToolStripMenuItem.Visible = True
            SelecionarParaAbrirToolStripMenuItem.Visible = True
            NovoToolStripMenuItem.Visible = True
            RenomearToolStripMenuItem.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Enters creation mode. The name typed into cen is used by the next salvar, which adds the
    ''' view to the list.
    ''' </summary>
    Private Sub NovoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovoToolStripMenuItem.Click
        If bionline Then
            MsgBox(acha_idioma("Atenção, inicie a partir de agora a construção do novo cenário, até agora você utilizou o cenário: ", Nothing, 0) & nform.cenario(nform.tabpp, nform.tabpi))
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
    ''' List6 is enabled only while RadioButton1, the shared option, is checked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            List6.Enabled = True
        Else
            List6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reads RadioButton1 too, so List6 follows that button whichever of the two raised the event.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked = True Then
            List6.Enabled = True
        Else
            List6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked view into the permission controls. cen takes the name, and RadioButton2 is
    ''' checked when _privado is "True". Users named in _permissao are selected in List6 only when
    ''' _privado holds some value, so a view that has never been saved there shows no selection.
    ''' </summary>
    Private Sub grid1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        cen.Text = grid1.CurrentCell.Value
        List6.ClearSelected()
        Dim tem_privado As String = Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(cen.Text) & "_privado", "", False, False))
        If tem_privado = "True" Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If
        Dim permissao As String = Trim(INIRead(vpath, projeto & "_" & vgauge, Trim(cen.Text) & "_permissao", "", False, False))
        If Trim(permissao) <> "" Then
            Dim aarr As String() = Split(permissao, ",")
            If Trim(tem_privado) <> "" Then
                Dim aarr2 As String() = Split(permissao, ",")
                For a = 0 To UBound(aarr2)

                    For i As Integer = 0 To List6.Items.Count - 1
                        If Trim(List6.Items(i)) = Trim(aarr2(a)) Then
                            List6.SetSelected(i, True)
                        End If
                    Next

                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves, then clears vcenarios before closing, so the close reports no choice.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs)
        salvar()
        vcenarios = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the permission keys of the current row. With RadioButton1, _permissao is the selected
    ''' users joined by commas with no spaces: picking u1 and u3 gives "u1,u3", and picking none
    ''' gives "", which load treats as visible to everyone. With RadioButton2, _permissao is the
    ''' current login. _dono always becomes the current login, and _privado takes RadioButton2's
    ''' state, which load compares with "True".
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If List6.Visible = True Then
            Dim txtt As String = grid1.CurrentRow.Cells(0).Value
            Dim permissao As String = ""
            For i As Integer = 0 To List6.Items.Count - 1
                If List6.GetSelected(i) = True Then
                    If permissao <> "" Then
                        permissao = permissao & ","
                    End If
                    permissao = permissao & List6.Items(i)
                End If
            Next

            If RadioButton1.Checked = True Then
                INIWrite(vpath, projeto & "_" & vgauge, txtt & "_permissao", permissao, False)
            Else
                INIWrite(vpath, projeto & "_" & vgauge, txtt & "_permissao", nform.xlogin, False)
            End If

            INIWrite(vpath, projeto & "_" & vgauge, txtt & "_dono", nform.xlogin, False)

            INIWrite(vpath, projeto & "_" & vgauge, txtt & "_privado", RadioButton2.Checked, False)
            MsgBox(acha_idioma("Permissão alterada", Nothing, 0), MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Gate for every change. In "desenv" mode, or when logincenario is not "True", it returns True
    ''' without asking. Otherwise it prompts until both login and password are filled, or it returns
    ''' False when the user chooses to cancel on an empty login. It then checks the pair against the
    ''' view's _criador and _criadorpass keys. A view with no creator stores the entered pair as its
    ''' creator. A mismatch clears both credentials and returns False.
    ''' </summary>
    Public Function vlogin(n As String) As Boolean

        vlogin = True
        If modo <> "desenv" Then

            If Trim(INIRead(vpath, vgauge, "logincenario")) = "True" Then
                If Trim(nform.xlogin) <> "" Then
                    ' The logged-in user becomes the default login, so only the password may need
                    ' asking.
                    clogin = nform.xlogin
                End If

                ' The target view is the one being created when cen is shown, else the active
                ' view.
                Dim vcen As String = ""
                If cen.Visible = True Then
                    vcen = cen.Text
                Else
                    vcen = nform.cenario(nform.tabpp, nform.tabpi)
                End If

                If Trim(clogin) = "" Or Trim(cpass) = "" Then

                    Do
                        Dim txt As String = "Informe"
                        ' The prompt says "Crie" only when no login is known and the view has no
                        ' creator yet.
                        If Trim(clogin) = "" And Trim(INIRead(vpath, vgauge, vcen & "_criador")) = "" Then
                            txt = "Crie"
                        End If
                        clogin = InputBox(txt & " login para alterar cenários: ", "Login")
                        If Trim(clogin) = "" Then
                            If MsgBox(acha_idioma("Atenção, se não houver login, o cenário não será salvo, deseja cancelar?", Nothing, 0), MsgBoxStyle.YesNo) = vbYes Then
                                vlogin = False
                                Exit Function
                            End If
                        End If
                        cpass = InputBox(acha_idioma("Informe senha para alterar cenários: ", Nothing, 0), "Senha")
                        If Trim(clogin) = "" Or Trim(cpass) = "" Then
                            MsgBox(acha_idioma("Login e senha requeridos!", Nothing, 0), MsgBoxStyle.Exclamation)
                        End If
                    Loop Until Trim(clogin) <> "" And Trim(cpass) <> ""
                End If
                If Trim(INIRead(vpath, vgauge, vcen & "_criador")) <> "" Then

                    ' Both the creator and the password must match exactly after trimming the
                    ' stored values. The entered values are compared untrimmed.
                    If Trim(INIRead(vpath, vgauge, vcen & "_criador")) <> clogin Or Trim(INIRead(vpath, vgauge, vcen & "_criadorpass", "", True, False)) <> cpass Then
                        MsgBox(acha_idioma("Não autorizado!", Nothing, 0), MsgBoxStyle.Exclamation)
                        clogin = ""
                        cpass = ""
                        vlogin = False
                        Exit Function
                    End If
                Else
                    INIWrite(vpath, vgauge, vcen & "_criador", clogin, False)
                    INIWrite(vpath, vgauge, vcen & "_criadorpass", cpass, True)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Forces the next change to ask for login and password again.
    ''' </summary>
    Private Sub ResetarLoginESenhaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetarLoginESenhaToolStripMenuItem.Click
        clogin = ""
        cpass = ""
        MsgBox(acha_idioma("Login e senha limpos!", Nothing, 0), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Renames the current view. The padrao row is refused, checked by lowercasing the cell and
    ''' comparing it with acha_idioma("padrao").
    ''' </summary>
    Private Sub RenomearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenomearToolStripMenuItem.Click
        If LCase(grid1.CurrentCell.Value) = acha_idioma("padrao", Nothing, 0) Then
            MsgBox(acha_idioma("Cenário padrão não pode ser renomeado!", Nothing, 0), MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim vtabid As String = pasta_aba()
        Dim txt As String = ""
        Dim vcan As String = ""
        ' A blank or cancelled input, which InputBox returns as "", leaves everything unchanged.
        Dim nn = InputBox("Novo nome: ")
        Dim vnovonome As String = ""
        If Trim(nn) <> "" Then
            Dim vantigo As String = grid1.CurrentCell.Value
            ' A pivot grid's file is the .ini named obj.Name plus "_" plus the view in the tab
            ' folder. Other objects use the .lt file under the BI folder named by nomeinterno.
            If TypeOf obj Is PivotGridControl Then
                vcan = obj.Name
                txt = pastaprojeto & "\cenarios\" & pasta & "\ini\" & vtabid & "\" & vcan & "_" & grid1.CurrentCell.Value & ".ini"
                vnovonome = pastaprojeto & "\cenarios\" & pasta & "\ini\" & vtabid & "\" & vcan & "_" & nn & ".ini"
            Else
                Dim nomeinterno As String = INIRead(vpath, obj.Name, "nomeinterno", "", False, False)
                txt = pastaprojeto & "\BI\" & nomeinterno & "\" & grid1.CurrentCell.Value & ".lt"
                vnovonome = pastaprojeto & "\BI\" & nomeinterno & "\" & nn & ".lt"
            End If
            ' The clash test ignores case, so a change of case alone, such as "Vendas" to
            ' "vendas", is allowed.
            If File.Exists(vnovonome) And LCase(txt) <> LCase(vnovonome) Then
                MsgBox(acha_idioma("Cenário já existe!", Nothing, 0))
                Exit Sub
            End If
            ' The active view name is set to nn before the file is moved, when the renamed row is
            ' the active view.
            If Trim(nform.cenario(nform.tabpp, nform.tabpi)) = Trim(vantigo) Then
                nform.cenario(nform.tabpp, nform.tabpi) = nn
            End If
            grid1.CurrentCell.Value = nn
            cen.Text = nn

            ' Only the grid cell, the active name, the file and the view's permission keys change
            ' here. The list file is
            ' rewritten on the next salvar, and startup slots holding the old name are cleared at
            ' the next load.
            If File.Exists(txt) Then
                File.Move(txt, vnovonome)
            End If
            ' The permission keys follow the new name by copying each non-blank value and then
            ' deleting the old key. This is skipped when the two names are equal ignoring case.
            For Each vsufixo As String In New String() {"_privado", "_permissao", "_dono"}
                Dim vvalor As String = INIRead(vpath, projeto & "_" & vgauge, Trim(vantigo) & vsufixo, "", False, False)
                If Trim(vvalor) <> "" And LCase(Trim(vantigo)) <> LCase(Trim(nn)) Then
                    INIWrite(vpath, projeto & "_" & vgauge, Trim(nn) & vsufixo, vvalor, False)
                    INIDelete(vpath, projeto & "_" & vgauge, Trim(vantigo) & vsufixo)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves without closing the form, then clears vcenarios so a later close reports no choice.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
        ' The cube form writes the layout when this form closes with vcenarios set; Salvar keeps it open, so it is written here.
        If Me.Tag = "salvar" And vcenarios <> "" Then obj.FindForm().SaveLayout(nform.caminhocubo & "\" & INIRead(vpath, obj.Name, "nomeinterno", "", False, False) & "\" & vcenarios & ".lt")
        vcenarios = ""
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        excluir()
    End Sub
    ''' <summary>
    ''' Deletes the current view after confirmation. The file goes first, then the grid row, and
    ''' then salvar rewrites the list. If salvar stops early, the list file still names the view
    ''' until a later save.
    ''' </summary>
    Public Sub excluir()
        If grid1.CurrentRow IsNot Nothing Then
            If MsgBox("Tem certeza de excluir o cenario: " & grid1.CurrentRow.Cells(0).Value & " ?", MsgBoxStyle.YesNo) = vbYes Then

                Dim txt As String = grid1.CurrentRow.Cells(0).Value
                Dim varq As String = arquivo_cenario(grid1.CurrentCell.Value)
                If System.IO.File.Exists(varq) Then
                    System.IO.File.Delete(varq)
                End If

                grid1.Rows.Remove(grid1.CurrentRow)
                MsgBox("Cenário excluído!")
                salvar()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The folder id of the active tab, the same for the list, Salvar, renaming and the view files:
    ''' the selected tab index plus one, for example index 0 gives "Tabpage1". A positive number
    ''' from acha_tabn replaces it, and any failure keeps the index-based id.
    ''' </summary>
    Private Function pasta_aba() As String
        pasta_aba = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim vtabnum As Integer = Trim(acha_tabn(tabp.Text))
            If vtabnum > 0 Then
                pasta_aba = "Tabpage" & Trim(vtabnum)
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' The file of view cen: for a pivot grid its .ini in the tab's folder, named after obj.Name;
    ''' for a cube the .lt layout in the cube's folder, where Salvar writes it.
    ''' </summary>
    Private Function arquivo_cenario(cen As String) As String
        Dim vcan As String = ""
        If TypeOf obj Is PivotGridControl Then
            vcan = obj.Name
        Else
            Return nform.caminhocubo & "\" & INIRead(vpath, obj.Name, "nomeinterno", "", False, False) & "\" & cen & ".lt"
        End If

        Dim vtabid As String = pasta_aba()
        Return pastaprojeto & "\cenarios\" & pasta & "\ini\" & vtabid & "\" & vcan & "_" & cen & ".ini"
    End Function
    ''' <summary>
    ''' The user's delete is always cancelled. A row leaves the grid only through excluir, after its
    ''' confirmation.
    ''' </summary>
    Private Sub grid1_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles grid1.UserDeletingRow
        e.Cancel = True
        excluir()
    End Sub

    Private Sub grid1_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles grid1.CellContentClick
    End Sub

    ''' <summary>
    ''' Needs a selected cell: Item(0) gives the row for both the file and the removal. Without obj,
    ''' only the row is removed and no file is touched.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        If MsgBox("Confirma exclusão?", MsgBoxStyle.YesNo) = vbYes Then
            ' Removes the row of the first selected cell and its file; the following
            ' salvar drops it from the list.
            If obj IsNot Nothing Then
                Dim varq As String = arquivo_cenario(grid1.Rows(grid1.SelectedCells.Item(0).RowIndex).Cells(0).Value)
                If File.Exists(varq) Then
                    File.Delete(varq)
                End If
            End If
            grid1.Rows.Remove(grid1.Rows(grid1.SelectedCells.Item(0).RowIndex))
            salvar()
        End If
    End Sub


End Class
