' Lets a user edit per-screen help and translation files in a grid. ComboBox2 picks the document
' (Manual, Tutorial or Idioma), ComboBox1 the screen and ComboBox3 the language for Idioma, and
' their change handlers call seleciona to rebuild GridView2. For Tutorial the rows come straight
' from the screen's pipe-separated .ini file. For Manual and Idioma, seleciona constructs the
' chosen screen's form and varre walks its controls, with monta looking up each text and adding a
' row. Save writes the grid back under the same file name and records the three selections in the
' project INI so Load can restore them, while Export and Import move the key column out to a word
' list and read translated lines back in row order.
Imports System.IO

Public Class form_ajuda

    Public Function acha_campo(ByVal txt As String)
        Dim retorno As Object = ""
        Dim manual() As String
        ' This name leaves out the language, and monta only calls here when the document is not
        ' Idioma.
        Dim arquivo As String = pastaprojeto & "\ajuda\INI\" & Me.ComboBox1.Text & "_" & Me.ComboBox2.Text & ".ini"
        If File.Exists(arquivo) Then
            manual = File.ReadAllLines(pastaprojeto & "\ajuda\INI\" & Me.ComboBox1.Text & "_" & Me.ComboBox2.Text & ".ini", System.Text.Encoding.UTF8)
            If Not manual Is Nothing Then
                Dim i As Integer
                Dim valor() As String
                For i = 0 To manual.Length - 1
                    valor = Split(manual(i), "|")
                    ' A line with no "|" still splits into one field, so valor(0) is then the
                    ' whole line.
                    If Trim(LCase(valor(0))) = Trim(LCase(txt)) Then
                        retorno = manual(i)
                        Exit For
                    End If
                Next
            End If
        End If
        Return retorno
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' While the language combo is visible (Idioma), changing the screen reloads the grid only
        ' once a language is chosen; otherwise ComboBox3_SelectedIndexChanged does the reload.
        If Me.ComboBox3.Visible = False OrElse Trim(Me.ComboBox3.Text) <> "" Then
            seleciona()
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim arquivo As String
        ' Commits a cell still being edited so its value is written too.
        Me.GridView2.EndEdit()
        ' Idioma files put the language between screen and document, e.g.
        ' BI_<language>_Idioma.ini, which is the same name seleciona reads.
        arquivo = pastaprojeto & "\ajuda\INI\" & Me.ComboBox1.Text & "_" & Me.ComboBox3.Text & "_" & Me.ComboBox2.Text & ".ini"
        If Me.ComboBox2.Text <> "Idioma" Then
            arquivo = pastaprojeto & "\ajuda\INI\" & Me.ComboBox1.Text & "_" & Me.ComboBox2.Text & ".ini"
        End If
        ' This StreamWriter constructor overwrites any existing file and writes UTF-8, matching
        ' the UTF-8 reads in seleciona and acha_campo.
        Dim newarquivo As New StreamWriter(arquivo)
        For Each dr As DataGridViewRow In Me.GridView2.Rows
            ' Rows with a blank second cell are dropped. That cell is the tooltip in Manual, the
            ' URL in Tutorial and the translation in Idioma, and Trim of an empty cell's Nothing
            ' gives "".
            If Trim(dr.Cells(1).Value) <> "" Then
                If Me.ComboBox2.Text = "Manual" Then
                    ' The outer Trim covers the joined second and third cells, giving
                    ' key|tooltip|url, which monta splits back into fields 1 and 2.
                    newarquivo.WriteLine(dr.Cells(0).Value & "|" & Trim(dr.Cells(1).Value & "|" & Trim(dr.Cells(2).Value)))
                Else
                    newarquivo.WriteLine(dr.Cells(0).Value & "|" & Trim(dr.Cells(1).Value))
                End If
            End If

        Next
        newarquivo.Close()
        ' The three selections saved here are the values Load reads back to reopen the same grid.
        INI.INIWrite(sPath, projeto, "translate_doc", Me.ComboBox2.Text, False)
        INI.INIWrite(sPath, projeto, "translate_tela", Me.ComboBox1.Text, False)
        INI.INIWrite(sPath, projeto, "translate_idioma", Me.ComboBox3.Text, False)
        MsgBox("Dados salvos!")
    End Sub

    Private Sub form_ajuda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Manual, Tutorial e Idioma"
        ' Culture is read from the project INI and counts as PT-BR when the key is absent.
        If Trim(INI.INIRead(sPath, projeto, "culture", "PT-BR", False, False)) <> "PT-BR" Then
            MsgBox("Permitido editar somente em cultura PT-BR")
            Me.Close()
        Else
            manual_translate(Me, "ajuda")
            tutorial(Me.MenuStrip1, "ajuda")
        End If
        idioma(Me, "ajuda")
        ' The document is restored before the screen, then the language. Each assignment that
        ' matches a list item raises SelectedIndexChanged and so calls seleciona.
        Me.ComboBox2.Text = Trim(INI.INIRead(sPath, projeto, "translate_doc", "", False, False))
        Me.ComboBox1.Text = Trim(INI.INIRead(sPath, projeto, "translate_tela", "", False, False))
        Me.ComboBox3.Text = Trim(INI.INIRead(sPath, projeto, "translate_idioma", "", False, False))

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Only Idioma needs a language, so the language label and combo are shown just for it.
        If Me.ComboBox2.Text = "Idioma" Then
            Me.Label3.Visible = True
            Me.ComboBox3.Visible = True
        Else
            Me.Label3.Visible = False
            Me.ComboBox3.Visible = False
        End If
        ' For Idioma the reload waits for ComboBox3's handler, since the file name needs the
        ' language.
        If Me.ComboBox3.Visible = False Then
            seleciona()
        End If

    End Sub

    ''' <summary>
    ''' Clears GridView2's rows and columns, lays out columns for the document type, then fills
    ''' rows. The document's file is read once here and passed on as manual, which is Nothing when
    ''' the file is missing, so monta's translation lookups work on this array.
    ''' </summary>
    Sub seleciona()
        Dim manual() As String
        Dim arquivo As String = pastaprojeto & "\ajuda\INI\" & Me.ComboBox1.Text & "_" & Me.ComboBox2.Text & ".ini"
        If Me.ComboBox2.Text <> "Idioma" Then
            arquivo = pastaprojeto & "\ajuda\INI\" & Me.ComboBox1.Text & "_" & Me.ComboBox2.Text & ".ini"
        Else
            arquivo = pastaprojeto & "\ajuda\INI\" & Me.ComboBox1.Text & "_" & Me.ComboBox3.Text & "_" & Me.ComboBox2.Text & ".ini"
        End If
        If File.Exists(arquivo) Then
            manual = File.ReadAllLines(arquivo, System.Text.Encoding.UTF8)
        Else
            manual = Nothing
        End If
        Me.GridView2.Rows.Clear()
        Me.GridView2.Columns.Clear()
        ' Manual has key, tooltip and URL columns. Tutorial has no key column, so its column 0
        ' holds the tooltip text. Idioma pairs each key with its translation.
        If Me.ComboBox2.Text = "Manual" Then
            Me.GridView2.Columns.Add("campo", "Campo")
            Me.GridView2.Columns.Add("tooltip", "Breve tooltip")
            Me.GridView2.Columns.Add("url", "URL")
            Me.GridView2.Columns(0).Width = 300
            Me.GridView2.Columns(1).Width = 500
            Me.GridView2.Columns(2).Width = 500
        ElseIf Me.ComboBox2.Text = "Tutorial" Then
            Me.GridView2.Columns.Add("tooltip", "Breve tooltip")
            Me.GridView2.Columns.Add("url", "URL")
            Me.GridView2.Columns(0).Width = 700
            Me.GridView2.Columns(1).Width = 500

        Else
            Me.GridView2.Columns.Add("campo", "Campo")
            Me.GridView2.Columns.Add("tooltip", "Tradução")
            Me.GridView2.Columns(0).Width = 300
            Me.GridView2.Columns(1).Width = 500
        End If
        ' For Manual and Idioma the rows come from the screen's own controls, so every text on it
        ' gets a row even without a saved entry. A screen name not listed leaves controle Nothing
        ' and the grid empty.
        If Me.ComboBox2.Text = "Manual" Or Me.ComboBox2.Text = "Idioma" Then
            Dim controle As Object = Nothing
            If Me.ComboBox1.Text = "BI" Then
                Dim f As New Form_bi
                controle = f
            ElseIf Me.ComboBox1.Text = "Cenários BI" Then
                Dim f As New form_cenarios
                controle = f
            ElseIf Me.ComboBox1.Text = "Tendência BI" Then
                Dim f As New form_tendencia
                controle = f
            ElseIf Me.ComboBox1.Text = "Projeto" Then
                Dim f As New form4_projeton
                controle = f
            ElseIf Me.ComboBox1.Text = "Filtros Adicionais" Then
                Dim f As New form4fn
                controle = f
            ElseIf Me.ComboBox1.Text = "Tela Principal" Then
                ' The main screen reuses the running form1, which is why it is not disposed below.
                ' The other forms are constructed but never shown, so their Load handlers do not
                ' run.
                controle = form1
            ElseIf Me.ComboBox1.Text = "Ajuda" Then
                Dim f As New form_ajuda
                controle = f
            ElseIf Me.ComboBox1.Text = "Serial" Then
                Dim f As New form_serialn
                controle = f
            ElseIf Me.ComboBox1.Text = "Dashboard" Then
                Dim f As New form_dashb
                controle = f
            ElseIf Me.ComboBox1.Text = "Conexão" Then
                Dim f As New form_conexao
                controle = f
            ElseIf Me.ComboBox1.Text = "Filtro" Then
                Dim f As New form_tfiltron
                controle = f
            End If
            If controle IsNot Nothing Then
                varre(controle, manual)
                If controle IsNot form1 Then controle.Dispose()
            End If
        Else
            If Not manual Is Nothing Then
                Dim i As Integer
                Dim valor() As String
                Dim linha() As String
                ' Each saved line's first two fields, trimmed, become a row, and any further
                ' fields are ignored.
                For i = 0 To manual.Length - 1
                    valor = Split(manual(i), "|")
                    linha = {Trim(valor(0)), Trim(valor(1))}
                    Me.GridView2.Rows.Add(linha)
                Next
            End If
        End If

        ' geral.txt holds extra texts per screen: a header line starting with "---" names a
        ' screen, and the lines under it belong to that screen.
        If Me.ComboBox2.Text = "Idioma" Then
            Dim arquivoini As String = pastaprojeto & "\ajuda\INI\geral.txt"
            If File.Exists(arquivoini) Then
                ' Encoding.Default is the system ANSI code page, unlike the UTF-8 .ini files.
                Dim manuall() As String = File.ReadAllLines(pastaprojeto & "\ajuda\INI\geral.txt", System.Text.Encoding.Default)
                Dim achou As Boolean = False
                Dim i As Integer
                For i = 0 To UBound(manuall)
                    ' Example: with screen "BI", the header "--- BI" sets achou. Each following
                    ' line such as "Salvar" is passed to monta until the next "---" header ends
                    ' the loop.
                    If Mid(Trim(manuall(i)), 1, 3) = "---" Then
                        If achou = True Then
                            Exit For
                        End If
                        If Trim(Mid(Trim(manuall(i)), 4)) = Trim(Me.ComboBox1.Text) Then
                            achou = True
                        End If
                    Else
                        If achou = True Then
                            monta(Trim(manuall(i)), manual)
                        End If
                    End If
                Next
            End If

        End If
    End Sub
    ''' <summary>
    ''' Walks a control tree recursively and hands every visible text to monta: the control's own
    ''' Text, DataGridView column headers, children of container-like controls, and ToolStrip items
    ''' with their first-level drop-down items. Calls are late bound on Object, so members missing
    ''' from a type fail at run time and are caught.
    ''' </summary>
    Sub varre(ByVal controle As Object, ByVal manual() As String)
        ' Adds the form's title, or a container's own Text when called recursively.
        monta(controle.text, manual)
        For Each comp In controle.Controls
            If TypeOf comp Is DataGridView Then
                Dim i As Integer
                For i = 0 To comp.columns.count - 1
                    Dim texto As String = comp.columns(i).headertext
                    If Trim(texto) <> "" Then
                        monta(texto, manual)
                    End If
                Next

            End If
            ' For container-like controls, each direct child's text is added, then the container
            ' is walked recursively and its own Text added.
            If TypeOf comp Is ToolStripComboBox Or TypeOf comp Is MenuStrip Or TypeOf comp Is StatusStrip Or TypeOf comp Is DevExpress.XtraNavBar.NavBarControl Or TypeOf comp Is DevExpress.XtraTab.XtraTabControl Or TypeOf comp Is DevExpress.Snap.SnapControl Or TypeOf comp Is MenuStrip Or TypeOf comp Is StatusStrip Or TypeOf comp Is DevExpress.XtraNavBar.NavBarControl Or TypeOf comp Is GroupBox Or TypeOf comp Is TabControl Or TypeOf comp Is DevExpress.XtraTab.XtraTabControl Or TypeOf comp Is Panel Or TypeOf comp Is SplitContainer Or TypeOf comp Is SplitterPanel Then
                Dim texto As String
                Dim achou As Boolean
                achou = False
                Try
                    If comp.controls.count > 0 Then
                        Dim i As Integer
                        Dim texto2 As String
                        For i = 0 To CInt(comp.controls.count - 1)
                            texto2 = ""
                            ' When reading Text throws, Caption is tried instead.
                            Try
                                texto2 = comp.controls(i).text
                            Catch ex As Exception
                                texto2 = comp.controls(i).caption
                            End Try
                            If Trim(texto2) <> "" Then
                                monta(texto2, manual)
                            End If
                        Next
                    End If
                Catch ex As Exception

                End Try
                If achou = False Then
                    If comp IsNot Nothing Then
                        varre(comp, manual)
                    End If
                    texto = comp.text
                    If Trim(texto) <> "" Then
                        monta(texto, manual)
                    End If
                End If
            Else
                Dim texto As String
                texto = comp.text
                If Trim(texto) <> "" Then
                    monta(texto, manual)
                End If
            End If

        Next
        ' Only controls exposing Items, such as MenuStrip, StatusStrip or ToolStripComboBox
        ' reached by recursion, pass here. For a form, Items is missing, the access throws and the
        ' empty Catch skips the block.
        Try
            If controle.items.count > 0 Then
                Dim i As Integer
                For i = 0 To CInt(controle.items.count - 1)
                    Dim retorno As String = ""
                    Try
                        ' Removing "&" turns a mnemonic caption such as "&Salvar" into "Salvar" so
                        ' it matches saved keys.
                        retorno = Replace(controle.items(i).text, "&", "")
                    Catch ex As Exception
                        retorno = controle.items(i).caption
                    End Try
                    If Trim(retorno) <> "" Then
                        monta(retorno, manual)
                    End If
                    ' Only one level of drop-down items is read, and ToolStripItem.ToString
                    ' returns the item's Text.
                    If TypeOf controle.items(i) Is ToolStripMenuItem Then
                        Try
                            Dim j As Integer
                            For j = 0 To CInt(controle.items(i).dropdownitems.count - 1)
                                retorno = Replace(controle.items(i).dropdownitems(j).ToString, "&", "")
                                If Trim(retorno) <> "" Then
                                    monta(retorno, manual)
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
    ''' Looks up txt in the current document and adds one grid row: the trimmed text as key plus
    ''' whatever saved values are found, or blanks when there are none.
    ''' </summary>
    Sub monta(ByVal txt As String, ByVal manual() As String)
        Try
            Dim texto, tooltip As String
            texto = ""
            tooltip = ""
            If Me.ComboBox2.Text = "Idioma" Then
                ' A blank result from acha_idioma leaves the translation empty, so untranslated
                ' texts still appear as rows to fill in.
                Dim traduz As String = acha_idioma(txt, manual, 1)
                If Trim(traduz) <> "" Then
                    texto = traduz
                    tooltip = ""
                Else
                    texto = ""
                    tooltip = ""
                End If
            Else
                Dim retorno As String = acha_campo(txt)
                ' Fields 1 and 2 of the matched line become tooltip and URL. A matched line with
                ' fewer than three fields throws here, and the Catch reports it.
                Dim campos() As String = Split(retorno, "|")
                If Trim(retorno) <> "" Then
                    texto = campos(1)
                    tooltip = campos(2)
                Else
                    texto = ""
                    tooltip = ""
                End If
            End If
            If Me.ComboBox2.Text = "Idioma" Or Me.ComboBox2.Text = "Manual" Then
                Dim lin() As String = {Trim(txt), texto, tooltip}
                Me.GridView2.Rows.Add(lin)
            Else
                Dim lin() As String = {Trim(txt), texto}
                Me.GridView2.Rows.Add(lin)
            End If
        Catch ex As Exception
            ' An error shows a message and skips only this row, while the caller's walk goes on.
            MsgBox("(monta): " & ex.Message)
        End Try


    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Picking a language is what loads an Idioma grid.
        seleciona()
    End Sub

    Private Sub ExportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem.Click
        ' Writes every non-blank key from column 0 to words_<screen>.txt, one per line, so the
        ' list can be translated outside and imported back in the same order.
        Dim arquivo As String = pastaprojeto & "\ajuda\INI\" & "words_" & Me.ComboBox1.Text & ".txt"
        Dim newarquivo As New StreamWriter(arquivo)
        For Each dr As DataGridViewRow In Me.GridView2.Rows
            ' Rows with a blank key are left out, matching Import, which gives such rows no line.
            If Trim(dr.Cells(0).Value) <> "" Then
                newarquivo.WriteLine(dr.Cells(0).Value)
            End If
        Next
        newarquivo.Close()
        MsgBox("Arquivo exportado para: " & arquivo & ControlChars.Cr & "Salve na mesma sequencia a tradução!")
    End Sub

    Private Sub ImportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarToolStripMenuItem.Click
        Me.Open1.Title = "Selecione o arquivo SPED (txt)"
        Me.Open1.InitialDirectory = pastaprojeto & "\ajuda\INI\"
        Me.Open1.FileName = "*.txt"
        If Me.Open1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim arquivo As String = Me.Open1.FileName.ToString
            If Trim(arquivo) <> "" Then
                Dim arquivoimp As New StreamReader(arquivo, System.Text.Encoding.UTF8)
                Dim contlinha As Integer = 0
                ' Each non-blank line goes to the next grid row. Blank lines are skipped without
                ' advancing. Rows with an empty first cell, which export leaves out, take no line.
                ' Lines past the grid's last row are ignored.
                While arquivoimp.Peek() <> -1 AndAlso contlinha < GridView2.Rows.Count
                    Dim linha As String = arquivoimp.ReadLine
                    If Trim(linha) <> "" Then
                        ' Example: rows "Salvar", "", "Sair" and lines "Save", "Exit" give "Save"
                        ' to row 0. For "Exit" the blank row 1 is passed over, so it goes to row
                        ' 2.
                        While contlinha < GridView2.Rows.Count - 1 AndAlso Trim(GridView2.Rows(contlinha).Cells(0).Value) = ""
                            contlinha = contlinha + 1
                        End While
                        Dim dr As DataGridViewRow = GridView2.Rows(contlinha)
                        If Trim(dr.Cells(0).Value) <> "" Then
                            ' Tutorial has no key column, so the line replaces the tooltip in
                            ' column 0 instead of filling column 1.
                            If Me.ComboBox2.Text = "Tutorial" Then
                                dr.Cells(0).Value = Trim(linha)
                            Else
                                dr.Cells(1).Value = Trim(linha)
                            End If
                        End If
                        contlinha = contlinha + 1
                    End If
                End While
                arquivoimp.Close()


                MsgBox("Arquivo importado!" & ControlChars.Cr & "Confirme se a sequencia ficou correta em tela!")
            End If
        End If
    End Sub
End Class
