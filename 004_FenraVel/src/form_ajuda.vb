''' <summary>
''' Edits the help data for each screen: tooltips and links (Manual), tutorial entries (Tutorial)
''' and translations (Idioma). Each is kept in a pipe-separated file under the project's ajuda\INI
''' folder, named from the screen, the language when there is one, and the document type. A change
''' in any of the three combo boxes runs seleciona, which rebuilds the grid columns for the document
''' type. It then fills the rows straight from the file (Tutorial), or scans a fresh instance of the
''' chosen screen with varre, so each text becomes a row that monta prefills with any saved value.
''' Saving writes the grid back to the same file and stores the three selections in the settings
''' INI, which Load reads to restore them; Export and Import move the first column out to a text
''' file and bring a translated list back in the same order.
''' </summary>
Public Class form_ajuda
    ''' <summary>
    ''' Finds a field in the Manual or Tutorial file of the current screen and returns the whole
    ''' matching line, such as "Salvar|Grava o projeto|x". Only the part before the first pipe is
    ''' compared, trimmed and case-insensitive. It returns an empty string when the file or the
    ''' field is absent, and the file is read again on every call.
    ''' </summary>
    Function acha_campo(txt As String)
        acha_campo = ""
        If System.IO.File.Exists(pastaprojeto & "\ajuda\INI\" & ComboBox1.Text & "_" & ComboBox2.Text & ".ini") Then
            Dim oldf() As String = System.IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & ComboBox1.Text & "_" & ComboBox2.Text & ".ini", System.Text.Encoding.UTF8)
            If Not oldf Is Nothing Then
                For I = 0 To oldf.Length - 1
                    If Trim(LCase(Split(oldf(I), "|")(0))) = Trim(LCase(txt)) Then
                        ' The first match wins, so a field name that appears twice keeps its
                        ' earlier line.
                        Return oldf(I)
                    End If
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' In Idioma mode the file name also needs the language, so the grid is reloaded here only once
    ''' a language is chosen; otherwise ComboBox3 reloads it.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox3.Visible = False OrElse Trim(ComboBox3.Text) <> "" Then
            seleciona()
        End If
    End Sub
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' EndEdit commits a cell that is still being edited; without it, the value just typed
        ' would not be written.
        GridView2.EndEdit()
        ' Idioma files carry the language between the screen and the type, e.g. screen Filtro with
        ' language EN gives Filtro_EN_Idioma.ini, while other types give Filtro_Manual.ini or
        ' Filtro_Tutorial.ini. The writer overwrites the file.
        Dim arq As String = pastaprojeto & "\ajuda\INI\" & ComboBox1.Text & "_" & ComboBox3.Text & "_" & ComboBox2.Text & ".ini"
        If ComboBox2.Text <> "Idioma" Then arq = pastaprojeto & "\ajuda\INI\" & ComboBox1.Text & "_" & ComboBox2.Text & ".ini"
        Dim sw As New IO.StreamWriter(arq)
        For Each linha As DataGridViewRow In GridView2.Rows
            ' Rows whose second column is blank are dropped, including an empty new row, since
            ' Trim of Nothing gives an empty string. In Tutorial mode that column is the URL; in
            ' the other modes it is the tooltip or the translation.
            If Trim(linha.Cells(1).Value) <> "" Then
                If ComboBox2.Text = "Manual" Then
                    ' Cells a, b and c become a|b|c, the three-part form that acha_campo returns
                    ' and monta splits back into tooltip and URL.
                    sw.WriteLine(linha.Cells(0).Value & "|" & Trim(linha.Cells(1).Value & "|" & Trim(linha.Cells(2).Value)))
                Else
                    sw.WriteLine(linha.Cells(0).Value & "|" & Trim(linha.Cells(1).Value))
                End If
            End If
        Next
        sw.Close()
        ' These keys are the ones Load reads, so the same screen, type and language come back the
        ' next time the form opens.
        INI.INIWrite(sPath, projeto, "translate_doc", ComboBox2.Text, False)
        INI.INIWrite(sPath, projeto, "translate_tela", ComboBox1.Text, False)
        INI.INIWrite(sPath, projeto, "translate_idioma", ComboBox3.Text, False)
        MsgBox("Dados salvos!")
    End Sub

    Private Sub form_ajuda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = nform.Icon
        'IDIOMA
        Me.Text = "Manual, Tutorial e Idioma"
        If Trim(INI.INIRead(sPath, projeto, "culture", "PT-BR", False, False)) <> "PT-BR" Then
            MsgBox("Permitido editar somente em cultura PT-BR")
            Me.Close()
        Else
            'idioma e manual
            manual_translate(Me, "ajuda")
            tutorial(MenuStrip1, "ajuda")
        End If
        idioma(Me, "ajuda")
        ' The document is set before the screen, and the language last. Setting Text fires
        ' SelectedIndexChanged, so ComboBox3 visibility is settled before ComboBox1 triggers a reload.
        ComboBox2.Text = Trim(INI.INIRead(sPath, projeto, "translate_doc", "", False, False))
        ComboBox1.Text = Trim(INI.INIRead(sPath, projeto, "translate_tela", "", False, False))
        ComboBox3.Text = Trim(INI.INIRead(sPath, projeto, "translate_idioma", "", False, False))
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Only Idioma uses the language box. For the other types the grid is reloaded at once,
        ' while Idioma waits for ComboBox3 to fire.
        If ComboBox2.Text = "Idioma" Then
            Label3.Visible = True
            ComboBox3.Visible = True
        Else
            Label3.Visible = False
            ComboBox3.Visible = False
        End If
        If ComboBox3.Visible = False Then seleciona()
    End Sub
    Sub seleciona()
        Dim oldf() As String = Nothing
        If ComboBox2.Text <> "Idioma" Then
            ' Without an existing file, oldf stays Nothing and every row is built with empty
            ' values.
            If System.IO.File.Exists(pastaprojeto & "\ajuda\INI\" & ComboBox1.Text & "_" & ComboBox2.Text & ".ini") Then oldf = System.IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & ComboBox1.Text & "_" & ComboBox2.Text & ".ini", System.Text.Encoding.UTF8)
        Else
            If System.IO.File.Exists(pastaprojeto & "\ajuda\INI\" & ComboBox1.Text & "_" & ComboBox3.Text & "_" & ComboBox2.Text & ".ini") Then oldf = System.IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & ComboBox1.Text & "_" & ComboBox3.Text & "_" & ComboBox2.Text & ".ini", System.Text.Encoding.UTF8)
        End If
        ' Rows and columns are both cleared because each type has its own layout: Manual has
        ' field, tooltip and URL; Tutorial has tooltip and URL; Idioma has field and translation.
        GridView2.Rows.Clear()
        GridView2.Columns.Clear()
        If ComboBox2.Text = "Manual" Then
            GridView2.Columns.Add("campo", "Campo")
            GridView2.Columns.Add("tooltip", "Breve tooltip")
            GridView2.Columns.Add("url", "URL")
            GridView2.Columns(0).Width = 300
            GridView2.Columns(1).Width = 500
            GridView2.Columns(2).Width = 500
        ElseIf ComboBox2.Text = "Tutorial" Then
            GridView2.Columns.Add("tooltip", "Breve tooltip")
            GridView2.Columns.Add("url", "URL")
            GridView2.Columns(0).Width = 700
            GridView2.Columns(1).Width = 500
        Else
            GridView2.Columns.Add("campo", "Campo")
            GridView2.Columns.Add("tooltip", "Tradução")
            GridView2.Columns(0).Width = 300
            GridView2.Columns(1).Width = 500
        End If
        ' Manual and Idioma rows come from the screen itself: the name in ComboBox1 picks a form
        ' class, and varre reads its texts from an instance that is not shown here. A name with no
        ' match leaves the grid without screen rows.
        If ComboBox2.Text = "Manual" Or ComboBox2.Text = "Idioma" Then
            Dim form As Object = Nothing
            If ComboBox1.Text = "BI" Then
                form = New Form_bi
            ElseIf ComboBox1.Text = "Cenários BI" Then
                form = New form_cenarios
            ElseIf ComboBox1.Text = "Tendência BI" Then
                form = New form_tendencia
            ElseIf ComboBox1.Text = "Projeto" Then
                form = New form4_projeton
            ElseIf ComboBox1.Text = "Filtros Adicionais" Then
                form = New form4fn
            ElseIf ComboBox1.Text = "Tela Principal" Then
                ' The main screen is the running default instance, so it is scanned but not
                ' disposed; every other screen is a new instance disposed after the scan.
                form = My.Forms.form1
            ElseIf ComboBox1.Text = "Ajuda" Then
                form = New form_ajuda
            ElseIf ComboBox1.Text = "Serial" Then
                form = New form_serialn
            ElseIf ComboBox1.Text = "Dashboard" Then
                form = New form_dashb
            ElseIf ComboBox1.Text = "Conexão" Then
                form = New form_conexao
            ElseIf ComboBox1.Text = "Filtro" Then
                form = New form_tfiltron
            End If
            If Not form Is Nothing Then
                varre(form, oldf)
                If ComboBox1.Text <> "Tela Principal" Then form.Dispose()
            End If
        Else
            If Not oldf Is Nothing Then
                For I = 0 To oldf.Length - 1
                    ' Tutorial lines are read as tooltip|url and trimmed into the two columns.
                    Dim dad() As String = Split(oldf(I), "|")
                    Dim row() As String = {Trim(dad(0)), Trim(dad(1))}
                    GridView2.Rows.Add(row)
                Next
            End If
        End If
        'tradução manual
        If ComboBox2.Text = "Idioma" Then
            ' For Idioma, texts that are not on the screen controls come from geral.txt, read with
            ' the system default encoding rather than UTF-8.
            If System.IO.File.Exists(pastaprojeto & "\ajuda\INI\geral.txt") Then
                Dim oldm() As String = Nothing
                'arquivo manual
                oldm = System.IO.File.ReadAllLines(pastaprojeto & "\ajuda\INI\geral.txt", System.Text.Encoding.Default)
                Dim acha As Boolean = False
                ' The file holds sections headed by ---Name. A header ---Filtro turns collection
                ' on when the screen is Filtro, and the next header ends the loop. Every line in
                ' between, blank ones included, is added through monta.
                For I = 0 To UBound(oldm)
                    If Mid(Trim(oldm(I)), 1, 3) = "---" Then
                        If acha = True Then
                            Exit For
                        End If
                        If Trim(Mid(Trim(oldm(I)), 4)) = Trim(ComboBox1.Text) Then
                            acha = True
                        End If
                    Else
                        If acha = True Then
                            monta(Trim(oldm(I)), oldf)
                        End If
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks a control tree and sends texts to monta, starting with the control's own text even
    ''' when it is blank. It covers DataGridView column headers, the direct children of container
    ''' types, their subtrees by recursion, and then the Items and first-level DropDownItems of
    ''' menus and strips. Members are late-bound, so controls without Text fall back to Caption, and
    ''' controls without Items raise an error that is swallowed.
    ''' </summary>
    Sub varre(controle As Object, manual() As String) 'usado para idioma e manual
        monta(controle.text, manual)
        For Each item In controle.Controls
            If TypeOf item Is DataGridView Then
                For C = 0 To item.columns.count - 1
                    Dim a As String = item.columns(C).HeaderText
                    If Trim(a) <> "" Then
                        monta(a, manual)
                    End If
                Next
            End If
            If TypeOf item Is ToolStripComboBox Or TypeOf item Is MenuStrip Or TypeOf item Is StatusStrip Or TypeOf item Is DevExpress.XtraNavBar.NavBarControl _
                Or TypeOf item Is DevExpress.XtraTab.XtraTabControl Or TypeOf item Is DevExpress.Snap.SnapControl Or TypeOf item Is MenuStrip Or TypeOf item Is StatusStrip _
                Or TypeOf item Is DevExpress.XtraNavBar.NavBarControl Or TypeOf item Is GroupBox Or TypeOf item Is TabControl Or TypeOf item Is DevExpress.XtraTab.XtraTabControl _
                Or TypeOf item Is Panel Or TypeOf item Is SplitContainer Or TypeOf item Is SplitterPanel Then
                Dim fim As Boolean = False
                Try
                    ' Children read here are read again when varre recurses into the container.
                    ' The container's own text is added both at the start of that recursion and
                    ' right after it, so one text can yield several rows.
                    If item.controls.count > 0 Then
                        For C = 0 To item.controls.count - 1
                            Dim a As String = ""
                            Try
                                a = item.controls(C).text
                            Catch ex As Exception
                                a = item.controls(C).caption
                            End Try
                            If Trim(a) <> "" Then
                                monta(a, manual)
                            End If
                        Next
                    End If
                Catch ex As Exception
                End Try
                If fim = False Then
                    If Not item Is Nothing Then
                        varre(item, manual)
                    End If
                    Dim a As String = item.text
                    If Trim(a) <> "" Then
                        monta(a, manual)
                    End If
                End If
            Else
                ' Leaf controls such as labels and buttons give only their Text; their children
                ' are not visited.
                Dim a As String = item.text
                If Trim(a) <> "" Then
                    monta(a, manual)
                End If
            End If
        Next
        Try
            If controle.items.count > 0 Then 'mnu owner = popup
                For C = 0 To controle.items.count - 1 'toolstripitem
                    Dim ctrl As String = ""
                    Try
                        ' The & mnemonic marker is removed, so a menu item written as &Salvar is
                        ' listed as Salvar.
                        ctrl = Replace(controle.items(C).text, "&", "")
                    Catch ex As Exception
                        ctrl = controle.items(C).caption
                    End Try
                    If Trim(ctrl) <> "" Then
                        monta(ctrl, manual)
                    End If
                    If TypeOf controle.items(C) Is ToolStripMenuItem Then
                        Try
                            ' Only one level of submenu is read; ToString of a ToolStripItem
                            ' returns its text.
                            For S = 0 To controle.items(C).dropdownitems.count - 1 'toolstripitem
                                ctrl = Replace(controle.items(C).dropdownitems(S).ToString, "&", "")
                                If Trim(ctrl) <> "" Then
                                    monta(ctrl, manual)
                                End If
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds one grid row for a text, prefilled with what is already saved. In Idioma mode a
    ''' non-blank result of acha_idioma becomes the second column; otherwise the line from
    ''' acha_campo is split on pipes, so a saved "a|b|c" fills b as tooltip and c as URL. A text
    ''' with no saved entry gets empty values, and any error is shown in a message box without
    ''' stopping the scan.
    ''' </summary>
    Sub monta(txt As String, manual() As String)
        Try
            Dim lang As String = ""
            Dim tooltip As String = ""
            If ComboBox2.Text = "Idioma" Then
                Dim ac As String = acha_idioma(txt, manual, 1)
                If Trim(ac) <> "" Then
                    lang = ac
                    tooltip = ""
                Else
                    lang = ""
                    tooltip = ""
                End If
            Else
                Dim ac As String = acha_campo(txt)
                Dim campo() As String = Split(ac, "|")
                If Trim(ac) <> "" Then
                    lang = campo(1)
                    tooltip = campo(2)
                Else
                    lang = ""
                    tooltip = ""
                End If
            End If
            If ComboBox2.Text = "Idioma" Or ComboBox2.Text = "Manual" Then
                Dim row() As String = {Trim(txt), lang, tooltip}
                GridView2.Rows.Add(row)
            Else
                Dim row() As String = {Trim(txt), lang}
                GridView2.Rows.Add(row)
            End If
        Catch ex As Exception
            MsgBox("(monta): " & ex.Message)
        End Try
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        seleciona()
    End Sub

    Private Sub ExportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem.Click
        ' Writes the non-blank values of column 0 in grid order, one per line, to
        ' words_<screen>.txt, overwriting any earlier export. Import depends on that order to put
        ' each translated line back.
        Dim arq As String = pastaprojeto & "\ajuda\INI\words_" & ComboBox1.Text & ".txt"
        Dim sw As New IO.StreamWriter(arq)
        For Each linha As DataGridViewRow In GridView2.Rows
            If Trim(linha.Cells(0).Value) <> "" Then
                sw.WriteLine(linha.Cells(0).Value)
            End If
        Next
        sw.Close()
        MsgBox("Arquivo exportado para: " & arq & ControlChars.Cr & "Salve na mesma sequencia a tradução!")
    End Sub

    Private Sub ImportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarToolStripMenuItem.Click
        With Open1
            .Title = "Selecione o arquivo SPED (txt)"
            .InitialDirectory = pastaprojeto & "\ajuda\INI\"
            .FileName = "*.txt"
        End With
        If Open1.ShowDialog() = DialogResult.OK Then
            Dim arq As String = Open1.FileName.ToString
            If Trim(arq) <> "" Then
                Dim objReader As New IO.StreamReader(arq, System.Text.Encoding.UTF8)
                Dim I As Integer = 0
                ' The n-th non-blank line goes to the n-th grid row. Rows with a blank column 0,
                ' which Exportar leaves out, take no line. If the file has more non-blank lines than
                ' the grid has rows, the extra lines are ignored.
                Do While objReader.Peek() <> -1 AndAlso I < GridView2.Rows.Count
                    Dim texto As String = objReader.ReadLine()
                    If Trim(texto) <> "" Then
                        Do While I < GridView2.Rows.Count - 1 AndAlso Trim(GridView2.Rows(I).Cells(0).Value) = ""
                            I += 1
                        Loop
                        Dim linha As DataGridViewRow = GridView2.Rows(I)
                        ' When only blank rows remain, the inner loop stops at the last row, and
                        ' this check leaves that row alone while the line is consumed. Example:
                        ' rows A, blank, B with lines x, y give A→x and B→y.
                        If Trim(linha.Cells(0).Value) <> "" Then
                            ' Tutorial rows have no separate field column, so the imported line
                            ' replaces column 0 itself; the other types fill column 1.
                            If ComboBox2.Text = "Tutorial" Then
                                linha.Cells(0).Value = Trim(texto)
                            Else
                                linha.Cells(1).Value = Trim(texto)
                            End If
                        End If
                        I += 1
                    End If
                Loop
                objReader.Close()
                MsgBox("Arquivo importado!" & ControlChars.Cr & "Confirme se a sequencia ficou correta em tela!")
            End If
        End If
    End Sub
End Class
