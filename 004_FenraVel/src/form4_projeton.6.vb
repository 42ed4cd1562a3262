' Holds the project settings form's handlers: name checks against comma lists, checkboxes that
' show or hide controls on admin, clearing fields for a new project, saving through salvar,
' applying query-box fonts, and cloning the current project under a new internal name. The clone
' handler validates the name, rejects it if a project folder, config file or menu panel already
' uses it, then copies TabPage layouts, BI cube folders, templates, config, Datasources, TXTs and
' cenarios, and registers a new panel in menubi_config.ini. While copying it switches the shared
' projeto and pasta to the new name, so every path built from them points at the new project, and
' sets them back to the old name as its last steps. qfonte reads font and colours from sPath under
' the projeto section.
Imports System.IO

Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Splits modulos on commas and returns True at the first item equal to nomep, both trimmed and
    ''' lowercased, else False; blank or whitespace-only modulos gives False without splitting.
    ''' Example: nomep "Vendas", modulos "compras, VENDAS" matches on the second item.
    ''' </summary>
    Public Function autorizado(nomep As String, modulos As String) As Boolean
        If Trim(modulos) = "" Then
            autorizado = False
        Else
            autorizado = False
            Dim listaus As Object()
            listaus = Split(modulos, ",")
            Dim tn As Integer
            Dim ih As Integer
            tn = UBound(listaus)
            For ih = 0 To tn
                If Trim(LCase(listaus(ih))) = Trim(LCase(nomep)) Then
                    autorizado = True
                    ' Ends the search at the first match; the return value is already True.
                    GoTo terminar
                End If
            Next
        End If
terminar:
    End Function
    ''' <summary>
    ''' Runs only when ComboBox7 changes, and only when both combos are non-blank; values "A" and
    ''' "B" read key "feriados_A_B" from spath1 under section projeto.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        If Trim(ComboBox6.Text) <> "" And Trim(ComboBox7.Text) <> "" Then
            TextBox29.Text = Trim(INI.INIRead(spath1, projeto, "feriados_" + Trim(ComboBox6.Text) + "_" + Trim(ComboBox7.Text)))
        End If
    End Sub

    ''' <summary>
    ''' editardados on admin is visible exactly while the box is checked.
    ''' </summary>
    Private Sub CheckBox22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox22.CheckedChanged
        admin.editardados.Visible = CheckBox22.Checked
    End Sub

    Private Sub CheckBox23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox23.CheckedChanged
        ' Inverse of the box: checking hides both matualizar and tempoatualizacao.
        admin.matualizar.Visible = Not CheckBox23.Checked
        admin.tempoatualizacao.Visible = Not CheckBox23.Checked
    End Sub
    Private Sub SairToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub NovoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        novo()
    End Sub
    ''' <summary>
    ''' Enables TextBox1 so a new name can be typed, clears name, query, day-count and time fields,
    ''' and moves focus to TextBox1 before any prompt.
    ''' </summary>
    Public Sub novo()
        TextBox1.Enabled = True
        TextBox1.Text = ""
        TextBox5.Text = ""
        TextBox4.Text = ""
        TextBox1.Focus()
        TextBox8.Text = ""
        TextBox14.Text = ""
        TextBox20.Text = ""
        TextBox21.Text = ""
        TextBox22.Text = ""
        xhoras.Text = ""
        xminutos.Text = ""
        xsegundos.Text = ""
        ' Asks only when vmenu is False and nnovo is empty, and sets isweb from the answer.
        If vmenu = False And nnovo = "" Then
            ' The prompt text passes through acha_idioma; Yes sets isweb True, No sets it False.
            If MsgBox(acha_idioma("O novo Projeto é para usar o BI Cubo?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                isweb = True
            Else
                isweb = False
            End If
        End If
    End Sub

    Private Sub SalvarNormalToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarNormalToolStripMenuItem.Click
        ' A blank name is rejected; TextBox8 and TextBox5 may not both be filled, so only one or
        ' neither reaches salvar, whose result is ignored here.
        If Trim(TextBox1.Text) = "" Then
            MessageBox.Show(form1.ActiveForm, "Nome de projeto inválido!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If
        If Trim(TextBox8.Text) <> "" And Trim(TextBox5.Text) <> "" Then
            MessageBox.Show(form1.ActiveForm, "Selecione ou QTD de dias, ou Query!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If
        salvar()
    End Sub
    Private Sub SalvarComoToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarComoToolStripMenuItem1.Click
        Dim oldp As String
        ' oldp keeps the current name because projeto is overwritten during the copy and reset
        ' from oldp at the end.
        oldp = projeto
        Dim nprojeto As String
        nprojeto = InputBox("Novo projeto (nome interno, sem espacos e acentos):")
        If Trim(nprojeto) = "" Then
            MessageBox.Show(form1.ActiveForm, "Nome inválido. Projeto não foi salvo.")
            Exit Sub
        End If
        If Trim(nprojeto) = Trim(projeto) Then
            MessageBox.Show(form1.ActiveForm, "Nome inválido. Projeto não pode ter o mesmo nome do projeto atual!")
            Exit Sub
        End If

        Dim i As Integer
        For i = 1 To Len(nprojeto)
            ' Allows only ASCII letters (65-90, 97-122), digits (48-57), underscore and hyphen;
            ' "novo proj" stops at the space (32).
            If Not ((Asc(Mid(nprojeto, i, 1)) >= 97 And Asc(Mid(nprojeto, i, 1)) <= 122) Or (Asc(Mid(nprojeto, i, 1)) >= 65 And Asc(Mid(nprojeto, i, 1)) <= 90) Or Mid(nprojeto, i, 1) = "_" Or Mid(nprojeto, i, 1) = "-" Or (Asc(Mid(nprojeto, i, 1)) >= 48 And Asc(Mid(nprojeto, i, 1)) <= 57)) Then
                MessageBox.Show(form1.ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        If Directory.Exists(pastaprojeto + "\" + nprojeto) Then
            MessageBox.Show(form1.ActiveForm, "Projeto já existe na pasta: " + pastaprojeto + "\" + nprojeto + " e não pode ser criado!")
            Exit Sub
        End If
        If File.Exists(pastaprojeto + "\Configs\config_" + nprojeto + ".ini") Then
            MessageBox.Show(form1.ActiveForm, "Config do projeto já existe. Projeto não pode ser criado!")
            Exit Sub
        End If
        Dim m As Integer
        m = 0
        Dim fl As String
        fl = pastaprojeto + "\configs\menubi_config.ini"
        ' Scans panel0 to panel500: m ends as the highest index with a non-blank modulo, so panels
        ' 0-7 filled gives m=7 and the new entry becomes panel8; a gap does not lower m.
        For i = 0 To 500
            Dim modulo As String
            modulo = INIRead(fl, "panel" + Trim(i), "modulo")
            If Trim(modulo) <> "" Then m = i
            If Trim(modulo) = Trim(nprojeto) Then
                MsgBox("Nome de projeto já existente!")
                Exit Sub
            End If
        Next
        ' Writes the current isweb under the old project's section before anything is copied.
        INIWrite(sPath, oldp, "isweb", isweb)
        Dim capt As String

        capt = ""

        ' Cancel, an empty answer or only spaces aborts the clone; so far only isweb has been
        ' written.
        While capt = ""
            capt = InputBox("Nome do projeto:", , TextBox4.Text)
            If Trim(capt) = "" Then Exit Sub
        End While
        ' From here paths built from projeto or pasta point at the new project.
        projeto = nprojeto
        pasta = projeto
        Dim tabpaginas As String
        ' Val of an empty or non-numeric tabpages value gives 0, so no TabPage is copied.
        tabpaginas = INIRead(pastaprojeto + "\Configs\config_" + oldp + ".ini", oldp, "tabpages")
        Directory.CreateDirectory(pastaprojeto + "\" + pasta)
        Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\ini")
        Dim ik As Integer
        For ik = 1 To Val(tabpaginas)
            ' A TabPage is handled only when the old project has a layout.ini for it.
            If File.Exists(pastaprojeto + "\" + oldp + "\ini\TabPage" + Trim(ik) + "\layout.ini") Then
                ''''''''''''''''''COPIA ULTIMO BI PARA NOVO PROJETO
                Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\ini\TabPage" + Trim(ik))
                Dim filess() As String, arq As String
                filess = Directory.GetFiles(pastaprojeto + "\" + oldp + "\ini\TabPage" + Trim(ik))
                For Each arq In filess
                    Try
                        ' Each copy goes into the new project's TabPage folder, with the old name
                        ' in the file name replaced by the new one. A file that fails to copy, for example because
                        ' the target already exists, is skipped silently.
                        File.Copy(arq, pastaprojeto + "\" + pasta + "\ini\TabPage" + Trim(ik) + "\" + Path.GetFileName(arq).Replace(oldp, projeto))
                    Catch ex As Exception

                    End Try
                Next
                Try
                    Dim v1 As String, v2 As String
                    ' Both paths lie in the new project's folder because projeto now holds the new
                    ' name; an old-named xml there is copied to a new-named one, overwriting.
                    v1 = pastaprojeto + "\" + projeto + "\ini\Tabpage" + Trim(ik) + "\" + oldp + ".xml"
                    v2 = pastaprojeto + "\" + projeto + "\ini\Tabpage" + Trim(ik) + "\" + projeto + ".xml"
                    If File.Exists(v1) Then
                        File.Copy(v1, v2, True)
                    End If
                Catch ex As Exception

                End Try
                Try
                    Dim cen1 As String, cen2 As String
                    ' Copies a cenarios file named after the old project, if one exists, to one
                    ' named after the new; this repeats, overwriting, for each copied TabPage.
                    cen1 = pastaprojeto + "\cenarios\" + oldp
                    cen2 = pastaprojeto + "\cenarios\" + projeto
                    If File.Exists(cen1) Then
                        File.Copy(cen1, cen2, True)
                    End If
                Catch ex As Exception

                End Try
                Try
                    Dim linhas As Object
                    ' Reads the old layout; a line is rewritten when it contains nomeinterno and
                    ' text remains from pos+12, skipping the 11-letter key and the "=". Example:
                    ' oldp "loja", new "filial", line "nomeinterno=loja_TabPage1" becomes
                    ' "nomeinterno=filial_tabpage1", copying BI\loja_TabPage1 into
                    ' BI\filial_tabpage1.
                    linhas = File.ReadAllLines(pastaprojeto + "\" + oldp + "\ini\TabPage" + Trim(ik) + "\layout.ini")
                    Dim ultimo As Integer
                    ultimo = -1
                    Dim il As Integer
                    For il = 0 To UBound(linhas)
                        Dim pos As Integer
                        pos = InStr(linhas(il), "nomeinterno")
                        If pos > 0 AndAlso Trim(Mid(linhas(il), pos + 12)) <> "" Then
                            Dim origemBI As String, nomeBI As String
                            origemBI = Replace(pastaprojeto + "\BI\" & linhas(il), "nomeinterno=", "")
                            nomeBI = Replace(linhas(il), "nomeinterno=", "")
                            ' The line is lowercased and then its value is replaced by the cube's
                            ' name with the old project name replaced by the new one (a cube is made
                            ' as <project>_TabpageN), else by the new project name, so the layout
                            ' points at the new BI folder created below.
                            Dim novoBI As String = If(InStr(LCase(nomeBI), LCase(oldp)) > 0, Replace(LCase(nomeBI), LCase(oldp), projeto), projeto)
                            linhas(il) = Replace(LCase(linhas(il)), LCase(nomeBI), novoBI)
                            Dim destinoBI As String = Replace(pastaprojeto + "\BI\" & linhas(il), "nomeinterno=", "")
                            Directory.CreateDirectory(destinoBI)
                            Dim arqsBI() As String, arqBI As String
                            ' A missing source cube folder throws here; the outer Catch shows its
                            ' message and the rest of this layout is skipped, so its rewritten
                            ' layout.ini is not written.
                            arqsBI = Directory.GetFiles(origemBI)
                            For Each arqBI In arqsBI
                                Try
                                    ' File names get nomeBI replaced by novoBI; a failed copy is
                                    ' skipped.
                                    File.Copy(arqBI, destinoBI + "\" + Path.GetFileName(arqBI).Replace(nomeBI, novoBI))
                                Catch ex As Exception

                                End Try
                            Next
                            ultimo = il
                        End If
                    Next
                    ' Only when at least one line was rewritten does the copied layout.ini in the
                    ' new folder get overwritten.
                    If ultimo >= 0 Then
                        Dim arqLayout As String
                        arqLayout = pastaprojeto + "\" + projeto + "\ini\TabPage" + Trim(ik) + "\layout.ini"
                        File.WriteAllLines(arqLayout, linhas)
                    End If
                Catch ex As Exception
                    MsgBox(acha_idioma("Erro ao copiar BI, clique para prosseguir..."))
                End Try
            End If
        Next
        'copia templates
        Dim templates As String()
        ' The new Templates folder is created even when the old project has none.
        Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\Templates")
        templates = If(Directory.Exists(pastaprojeto + "\" + oldp + "\Templates"), Directory.GetFiles(pastaprojeto + "\" + oldp + "\Templates"), New String() {})
        Dim templ As String
        For Each templ In templates
            ' File.Copy without overwrite throws if the target exists, and nothing here catches
            ' it. An old project without a Templates folder gives an empty list above.
            File.Copy(templ, pastaprojeto + "\" + pasta + "\Templates\" + Path.GetFileName(templ).Replace(oldp, projeto))
        Next

        'copy file to new project
        File.Copy(pastaprojeto + "\Configs\config_" + oldp + ".ini", pastaprojeto + "\Configs\config_" + pasta + ".ini", True)
        ' The first line of the config copy is taken as its section header and set to the new
        ' name.
        Dim sLines() As String = System.IO.File.ReadAllLines(pastaprojeto + "\Configs\config_" + projeto + ".ini", System.Text.Encoding.Default)
        sLines(0) = "[" + projeto + "]"
        System.IO.File.WriteAllLines(pastaprojeto + "\Configs\config_" + projeto + ".ini", sLines, System.Text.Encoding.Default)
        Dim ll As String
        ll = pastaprojeto + "\Configs\config_" + oldp + ".ini"
        Dim ll1 As String
        ll1 = pastaprojeto + "\Configs\config_" + pasta + ".ini"
        Dim myData1 = System.IO.File.ReadAllLines(ll, System.Text.Encoding.Default)
        myData1(0) = "[" + pasta + "]"
        System.IO.File.WriteAllLines(ll1, myData1, System.Text.Encoding.Default)
        ' Written after the header change so caption lands in the new section.
        INIWrite(pastaprojeto + "\Configs\config_" + projeto + ".ini", projeto, "caption", capt)
        ' Datasources, TXTs and, when the old project has it, cenarios are created for the new
        ' name, then filled by nform.CopyDirectory from the old project's folders.
        If Not Directory.Exists(pastaprojeto + "\Datasources\" + pasta) Then Directory.CreateDirectory(pastaprojeto + "\Datasources\" + pasta)
        nform.CopyDirectory(pastaprojeto + "\Datasources\" + oldp, pastaprojeto + "\Datasources\" + projeto, False)
        If Not Directory.Exists(pastaprojeto + "\TXTs\" + pasta) Then Directory.CreateDirectory(pastaprojeto + "\TXTs\" + pasta)
        nform.CopyDirectory(pastaprojeto + "\TXTs\" + oldp, pastaprojeto + "\TXTs\" + projeto, False)
        If Directory.Exists(pastaprojeto + "\cenarios\" + oldp) Then
            If Not Directory.Exists(pastaprojeto + "\cenarios\" + pasta) Then Directory.CreateDirectory(pastaprojeto + "\cenarios\" + pasta)
            nform.CopyDirectory(pastaprojeto + "\cenarios\" + oldp, pastaprojeto + "\cenarios\" + projeto, False)
        End If
        Dim panel, nome_img As String
        ' The new panel takes index m+1; its image defaults to logonovo.bmp when config1.ini has
        ' no imagem_padrao, under the application's images folder.
        panel = "panel" + Trim(m + 1)
        grava_log("menu", panel)
        nome_img = INIRead(pastaprojeto + "\configs\config1.ini", "Section", "imagem_padrao", "logonovo.bmp")
        INIWrite(fl, panel, "image", Application.StartupPath + "\images\" + nome_img)
        INIWrite(fl, panel, "titulo", capt)
        INIWrite(fl, panel, "produto", "Dashboard")
        INIWrite(fl, panel, "modulo", projeto)
        ' TextBox1 shows the new name, but projeto and pasta go back to oldp, so the form keeps
        ' working on the old project until reopened.
        TextBox1.Text = projeto
        MessageBox.Show(form1.ActiveForm, "Projeto novo criado. Voce deve FECHAR e abrir com o novo nome!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        projeto = oldp
        pasta = projeto
    End Sub

    Private Sub SalvarEReiniciarToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarEReiniciarToolStripMenuItem.Click
        ' Same blank-name check as the normal save but without the days-or-query check; only a
        ' True result from salvar offers to close nform.
        If Trim(TextBox1.Text) = "" Then
            MessageBox.Show(form1.ActiveForm, "Nome de projeto inválido!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox1.Focus()
            Exit Sub
        End If
        If salvar() = True Then
            If MessageBox.Show(form1.ActiveForm, "Deseja fechar o sistema?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                nform.Close()
            End If
        End If
    End Sub

    Private Sub CheckBox47_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox47.CheckedChanged
        ' mzoom is hidden while the box is checked.
        If CheckBox47.Checked = True Then
            admin.mzoom.Visible = False
        Else
            admin.mzoom.Visible = True
        End If
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' No validation here; the form closes only when salvar returns True.
        If salvar() = True Then Me.Close()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)
        Try
            ' Copies the chosen icon to images\<projeto>.ico, overwriting; a failed copy is
            ' ignored, and loading the destination then uses any icon already there or throws into
            ' the outer Catch. The icon is set on nform, its NotifyIcon1 and this form.
            Open1.FileName = "*.ico"
            If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName
                Try
                    File.Copy(Open1.FileName, pastaprojeto + "\images\" + projeto + ".ico", True)
                Catch ex As Exception
                End Try

                Dim ii As Icon
                ii = New Icon(pastaprojeto + "\images\" + projeto + ".ico")
                nform.Icon = ii
                nform.NotifyIcon1.Icon = ii
                Me.Icon = ii
            End If
        Catch r As Exception
            MessageBox.Show(form1.ActiveForm, r.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each of these three menu handlers only forwards to a method on nform.
    ''' </summary>
    Private Sub FonteToolStripMenuItem_Click(sender As Object, e As EventArgs)
        nform.qaparencia()
    End Sub

    Private Sub CorFundoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        nform.qaparenciaf()
    End Sub

    Private Sub CorLetrasToolStripMenuItem_Click(sender As Object, e As EventArgs)
        nform.qaparencial()
    End Sub
    ''' <summary>
    ''' Applies one font and colour set from sPath to TextBox5, TextBox20 and TextBox23; a Nothing
    ''' font or blank colour leaves the current value.
    ''' </summary>
    Sub qfonte()
        ' qfonte
        Dim ft As Font
        ft = form1.FontFromString(INIRead(sPath, projeto, "query_fonte"))
        If Not ft Is Nothing Then
            TextBox5.Font = ft
            TextBox20.Font = ft
            TextBox23.Font = ft
        End If
        Dim col As String
        col = INIRead(sPath, projeto, "query_fonte_fundo")
        If col <> "" Then
            Try
                ' Colours are stored as signed ARGB integers, e.g. "-1" is opaque white;
                ' non-numeric text throws and is ignored, leaving all three boxes unchanged.
                TextBox5.BackColor = Color.FromArgb(CInt(col))
                TextBox20.BackColor = Color.FromArgb(CInt(col))
                TextBox23.BackColor = Color.FromArgb(CInt(col))
            Catch er As Exception
            End Try
        End If

        col = INIRead(sPath, projeto, "query_fonte_letras")
        If col <> "" Then
            Try
                TextBox5.ForeColor = Color.FromArgb(CInt(col))
                TextBox20.ForeColor = Color.FromArgb(CInt(col))
                TextBox23.ForeColor = Color.FromArgb(CInt(col))
            Catch er As Exception
            End Try
        End If
    End Sub

End Class
