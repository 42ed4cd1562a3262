' Manages part of a project settings form: the look of the query text boxes, e-mail scripts and
' custom menu icons. Each script is stored in an INI section named after it plus "_email", with
' its body kept in a text file under TXTs. Selecting a script in ListBox1 loads that section into
' the controls, and SimpleButton3 writes them back. SimpleButton2 adds a name only on screen,
' SimpleButton1 writes a batch file from the current controls, and SimpleButton4 deletes the
' section. Icons are chosen per ComboBox8 entry, saved in the "imagens" section of spathg, and
' pushed onto form1's menu items.
Imports System.IO

Imports System.Text

Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Applies the project's saved query font and colours to TextBox5, TextBox20 and TextBox23,
    ''' leaving any setting that is blank or unreadable as it is.
    ''' </summary>
    Sub qfonte()
        Dim fonte As System.Drawing.Font
        ' When FontFromString gives Nothing, the boxes keep their current font.
        fonte = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        If fonte IsNot Nothing Then
            Me.TextBox5.Font = fonte
            Me.TextBox20.Font = fonte
            Me.TextBox23.Font = fonte
        End If

        Dim quer_cor = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)

        ' Colours are stored as one signed ARGB integer, so -16777216 gives opaque black. Text
        ' that CInt cannot convert is swallowed and no box changes.
        If quer_cor <> "" Then
            Try
                Me.TextBox5.BackColor = Color.FromArgb(CInt(quer_cor))
                Me.TextBox20.BackColor = Color.FromArgb(CInt(quer_cor))
                Me.TextBox23.BackColor = Color.FromArgb(CInt(quer_cor))
            Catch ex As Exception
            End Try
        End If

        ' The same variable is reused for the text colour key.
        quer_cor = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)

        If quer_cor <> "" Then
            Try
                Me.TextBox5.ForeColor = Color.FromArgb(CInt(quer_cor))
                Me.TextBox20.ForeColor = Color.FromArgb(CInt(quer_cor))
                Me.TextBox23.ForeColor = Color.FromArgb(CInt(quer_cor))
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Blank text is accepted. Otherwise the value must be numeric and from 10 to 30 inclusive.
    ''' When it is not, a message is shown and focus goes back to the box.
    ''' </summary>
    Private Sub TextBox31_LostFocus(sender As Object, e As System.EventArgs)
        If Trim(TextBox31.Text) <> "" Then
            If IsNumeric(TextBox31.Text) Then
                ' VB converts the text to a number for these comparisons, so "9.5" is rejected and
                ' "30" passes.
                If (TextBox31.Text < 10 Or TextBox31.Text > 30) Then
                    MsgBox(acha_idioma("Valor deve estar entre 10 e 30!", Nothing, 0))
                    TextBox31.Focus()
                End If
            Else
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox31.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same checks as the TextBox31 handler, applied to TextBox32.
    ''' </summary>
    Private Sub TextBox32_LostFocus(sender As Object, e As System.EventArgs)
        If Trim(TextBox32.Text) <> "" Then
            If IsNumeric(TextBox32.Text) Then
                If (TextBox32.Text < 10 Or TextBox32.Text > 30) Then
                    MsgBox(acha_idioma("Valor deve estar entre 10 e 30!", Nothing, 0))
                    TextBox32.Focus()
                End If
            Else
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox32.Focus()
            End If
        End If
    End Sub

    Private Sub FiltrosAdicionaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltrosAdicionaisToolStripMenuItem.Click
        ' Using disposes the dialog once it closes.
        Using fs As New form4fn
            fs.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Runs when RadioButton5 is clicked and shows form_conexao modally.
    ''' </summary>
    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles RadioButton5.Click
        form_conexao.ShowDialog()
    End Sub


    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged
        ' In "desenv" mode the tick leaves form1's menu as it is.
        If modo = "desenv" Then Exit Sub
        If CheckBox10.Checked = True Then
            form1.Projetom.Visible = True
        Else
            form1.Projetom.Visible = False
        End If
    End Sub

    Private Sub CheckBox12_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox12.CheckedChanged
        If modo = "desenv" Then Exit Sub
        ' This toggle is inverted: a ticked box hides ToolStripMenuItem21.
        If CheckBox12.Checked = True Then
            form1.ToolStripMenuItem21.Visible = False
        Else
            form1.ToolStripMenuItem21.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Adds a new script name to ListBox1. Nothing is written to the INI or to disk until
    ''' SimpleButton3 saves.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim ok As Boolean
        Dim i As Integer
        Dim resp = InputBox("Nome script:")
        If Trim(resp) = "" Then Exit Sub
        ok = False
        ' Names are trimmed on both sides before they are compared, so " vendas" counts as a
        ' duplicate of "vendas".
        For i = 0 To Me.ListBox1.Items.Count - 1
            If Trim(Me.ListBox1.Items(i)) = Trim(resp) Then
                ok = True
                Exit For
            End If
        Next
        If ok = True Then
            MsgBox(acha_idioma("Nome já existe!", Nothing, 0))
            Exit Sub
        End If
        Me.ListBox1.Items.Add(Trim(resp))
        ' Selecting the new row raises ListBox1_SelectedIndexChanged, which fills the fields from
        ' whatever the INI holds for that name.
        Me.ListBox1.SetSelected(Me.ListBox1.Items.Count - 1, True)
        MsgBox(acha_idioma("Complete os demais dados e não esqueça de clicar em SALVAR !", Nothing, 0))
    End Sub

    ''' <summary>
    ''' Loads the selected script's title, flags, body text and the selections in ListBox2,
    ''' ListBox3, ListBox5 and ListBox6 from its INI section and text file.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim email As String
        Dim usuarios As String
        Dim itens As String
        Dim abas As String
        Dim caminho As String

        ' A script "vendas" maps to section "vendas_email". With nothing selected the section is
        ' just "_email".
        email = Trim(Me.ListBox1.SelectedItem & "_email")

        usuarios = INIRead(sPath, email, "usuarios")
        abas = INIRead(sPath, email, "abas")

        Me.TextBox17.Text = INIRead(sPath, email, "titulo")

        ' The stored text is converted to Boolean implicitly, and a missing key falls back to
        ' "False".
        Me.CheckBox44.Checked = INIRead(sPath, email, "somenteimagem", "False", False, False)
        Me.CheckBox57.Checked = INIRead(sPath, email, "somenteanexo", "False", False, False)
        Me.CheckBox58.Checked = INIRead(sPath, email, "paisagem", "False", False, False)
        Me.CheckBox59.Checked = INIRead(sPath, email, "ajustar", "False", False, False)

        Dim itens1() As String

        ' The body file has the same name as the section, with no extension.
        caminho = pastaprojeto & "\TXTs\" & projeto & "\" + email
        Me.TextBox39.Text = ""
        If IO.File.Exists(caminho) = True Then
            Dim Arquivo As StreamReader
            Dim conteudo As String

            Arquivo = New StreamReader(caminho)

            conteudo = ""

            ' Each line is appended with vbNewLine, so a loaded body always ends with a line
            ' break.
            While Arquivo.Peek() <> -1
                conteudo = Arquivo.ReadLine()
                Me.TextBox39.Text = Me.TextBox39.Text & conteudo & vbNewLine
            End While

            Arquivo.Close()
        End If

        ' Splitting an empty string gives one empty element, so no rows match unless a row's
        ' trimmed text is blank.
        itens1 = Split(usuarios, ";")

        ' Every row is cleared first, so selections left over from the previous script do not
        ' remain.
        For i = 0 To Me.ListBox2.Items.Count - 1
            Me.ListBox2.SetSelected(i, False)

            For ii = 0 To UBound(itens1)
                If Trim(Me.ListBox2.Items.Item(i)) = Trim(itens1(ii)) Then
                    Me.ListBox2.SetSelected(i, True)
                    Exit For
                End If
            Next
        Next

        itens1 = Split(abas, ";")
        For i = 0 To Me.ListBox3.Items.Count - 1
            Me.ListBox3.SetSelected(i, False)

            For ii = 0 To UBound(itens1)
                If Trim(Me.ListBox3.Items.Item(i)) = Trim(itens1(ii)) Then
                    Me.ListBox3.SetSelected(i, True)
                    Exit For
                End If
            Next
        Next

        itens = INIRead(sPath, email, "itens")

        ' Item selections are restored only when the script has tabs; with no tabs, ListBox5 and
        ' ListBox6 are cleared.
        If Trim(abas) <> "" Then
            itens1 = Split(itens, ";")

            ' ListBox6 is selected by the same index as ListBox5 and is matched on ListBox5's
            ' text, so ListBox6 needs at least as many items as ListBox5.
            For i = 0 To Me.ListBox5.Items.Count - 1
                Me.ListBox5.SetSelected(i, False)
                Me.ListBox6.SetSelected(i, False)

                For ii = 0 To UBound(itens1)

                    If Trim(Me.ListBox5.Items.Item(i)) = Trim(itens1(ii)) Then
                        Me.ListBox5.SetSelected(i, True)
                        Me.ListBox6.SetSelected(i, True)

                        Exit For
                    End If
                Next
            Next
        Else
            Me.ListBox5.ClearSelected()
            Me.ListBox6.ClearSelected()
        End If
    End Sub

    ''' <summary>
    ''' Saves the current controls into the selected script's section and body file, and rewrites
    ''' the project's list of script names.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim Arquivo As StreamWriter
        Dim itens As String
        Dim itensb As String
        Dim i As Integer
        Dim email As String

        email = Trim(Me.ListBox1.SelectedItem & "_email")

        INIWrite(sPath, email, "titulo", Me.TextBox17.Text, False)

        INIWrite(sPath, email, "somenteimagem", Me.CheckBox44.Checked, False)
        INIWrite(sPath, email, "somenteanexo", Me.CheckBox57.Checked, False)
        INIWrite(sPath, email, "paisagem", Me.CheckBox58.Checked, False)
        INIWrite(sPath, email, "ajustar", Me.CheckBox59.Checked, False)


        Dim caminho = pastaprojeto & "\TXTs\" & projeto & "\" + email

        ' Append is False, so the body file is replaced. StreamWriter does not create the TXTs
        ' project folder, so it must already exist.
        Arquivo = New StreamWriter(caminho, False)
        Arquivo.Write(Me.TextBox39.Text)
        Arquivo.Close()

        itens = ""

        ' Selected users "ana" and "rui" are stored as "ana;rui". A separator is added only after
        ' a non-blank entry.
        For i = 0 To Me.ListBox2.SelectedItems.Count - 1
            If Trim(itens) <> "" Then
                itens = itens & ";"
            End If

            itens = itens & Me.ListBox2.SelectedItems(i)
        Next

        INIWrite(sPath, email, "usuarios", itens, False)

        itens = ""

        For i = 0 To Me.ListBox3.SelectedItems.Count - 1
            If Trim(itens) <> "" Then
                itens = itens & ";"
            End If

            itens = itens & Me.ListBox3.SelectedItems(i)
        Next

        INIWrite(sPath, email, "abas", itens, False)

        itens = ""

        ' The whole ListBox1 list is saved, which is how a name added with SimpleButton2 becomes
        ' permanent.
        For i = 0 To Me.ListBox1.Items.Count - 1
            If Trim(itens) <> "" Then
                itens = itens & ";"
            End If

            itens = itens & Me.ListBox1.Items(i)
        Next

        INIWrite(sPath, projeto, "emails_scripts", itens, False)

        itensb = ""

        ' The indices selected in ListBox6 decide which items are kept, but the stored text comes
        ' from ListBox5 at the same index. This mirrors how the load restores them.
        For i = 0 To Me.ListBox6.SelectedIndices.Count - 1
            If Trim(itensb) <> "" Then
                itensb = itensb & ";"
            End If

            itensb = itensb & Me.ListBox5.Items.Item(Me.ListBox6.SelectedIndices(i))
        Next

        INIWrite(sPath, email, "itens", itensb, False)

        MsgBox(acha_idioma("Script ", Nothing, 0) & Trim(Me.ListBox1.SelectedItem) & acha_idioma(" salvo!", Nothing, 0))
    End Sub

    ''' <summary>
    ''' Writes a one-line batch file that runs quavinoapp for the selected script. It uses the
    ''' current on-screen selections, not the saved INI values, so unsaved changes are included.
    ''' </summary>
    Private Sub SimpleButton1_Click_1(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim itens As String
        Dim i As Integer
        Dim abas As String
        Dim ipi As String
        Dim itens3 As String
        Dim somenteanexos As String
        Dim anexo As String
        Dim login As String

        Dim caminho As String
        ' The file is named after the selected script. With nothing selected the name is just
        ' ".bat".
        caminho = pastaprojeto & "\BATs\" & Me.ListBox1.SelectedItem & ".bat"

        Dim Arquivo As StreamWriter

        ' Encoding.Default writes in the system ANSI code page rather than UTF-8.
        Arquivo = New StreamWriter(caminho, False, Encoding.Default)

        itens = ""

        For i = 0 To Me.ListBox2.SelectedItems.Count - 1
            If Trim(itens) <> "" Then
                itens = itens & ";"
            End If

            itens = itens & Me.ListBox2.SelectedItems(i)
        Next

        abas = ""

        For i = 0 To Me.ListBox3.SelectedItems.Count - 1
            If Trim(abas) <> "" Then
                abas = abas & ";"
            End If

            ' The value from acha_tabi is offset by one, so a result of 2 produces "tabpage3".
            abas = abas & "tabpage" & Trim(acha_tabi(Me.ListBox3.SelectedItems(i)) + 1)
        Next

        itens3 = abas

        ' A 32-bit build calls quavinoapp.exe and any other build calls quavinoapp64.exe.
        ' The path is relative to the directory the batch file runs from.
        If form1.versao = "32" Then
            ipi = ""
        Else
            ipi = "64"
        End If

        anexo = ""
        ' When ticked, "=imagem" is added to the command line as an extra "="-separated field.
        If CheckBox44.Checked = True Then
            anexo = "=imagem"
        End If

        somenteanexos = ""
        If Me.CheckBox57.Checked = True Then
            somenteanexos = "/somenteanexo"
        End If

        login = ""
        ' The login part is included only when form1 has a login set.
        If form1.xlogin <> "" Then
            login = "/login=" & form1.xlogin
        End If


        ' Writes one line of the form ..\quavinoapp64.exe
        ' cliente/P/login=U/enviaemail:=tabpage2;tabpage5=ana;rui=Title=Name=imagem/somenteanexo,
        ' where the fields are separated by "=" and the last two parts appear only when their
        ' boxes are ticked.
        Arquivo.WriteLine(
            "..\quavinoapp" & ipi & ".exe cliente/" & projeto & login & "/enviaemail:=" &
                            itens3 & "=" & itens & "=" & Me.TextBox17.Text & "=" &
                            Me.ListBox1.SelectedItem & anexo & somenteanexos
            )
        Arquivo.Close()

        MsgBox("Script " & caminho & acha_idioma(" gerado!", Nothing, 0))
    End Sub

    ''' <summary>
    ''' Deletes the selected script's INI keys and body file, removes it from ListBox1 and saves the
    ''' shortened name list. The batch file in BATs is left in place.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim itens As String
        Dim email As String

        ' The section name is built before the selection check, but with nothing selected the
        ' handler exits before using it.
        email = Trim(Me.ListBox1.SelectedItem & "_email")

        If Me.ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim nome As String = Trim(Me.ListBox1.SelectedItem)

        INIDelete(sPath, email, "titulo")
        INIDelete(sPath, email, "usuarios")
        INIDelete(sPath, email, "abas")
        INIDelete(sPath, email, "itens")
        INIDelete(sPath, email, "somenteimagem")
        INIDelete(sPath, email, "somenteanexo")
        INIDelete(sPath, email, "paisagem")
        INIDelete(sPath, email, "ajustar")
        ' The body file is deleted only if it exists, so a script that was never saved does not
        ' raise an error here.
        If File.Exists(pastaprojeto & "\TXTs\" & projeto & "\" + email) Then File.Delete(pastaprojeto & "\TXTs\" & projeto & "\" + email)

        Me.ListBox1.Items.RemoveAt(Me.ListBox1.SelectedIndex)

        itens = ""

        For i = 0 To Me.ListBox1.Items.Count - 1
            If Trim(itens) <> "" Then
                itens = itens & ";"
            End If

            itens = itens & Me.ListBox1.Items(i)
        Next

        INIWrite(sPath, projeto, "emails_scripts", itens, False)
        MsgBox("Script " & nome & acha_idioma(" removido!", Nothing, 0))
    End Sub


    ''' <summary>
    ''' Copies a chosen icon into the project's images folder, shows it, records it for the
    ''' ComboBox8 entry and applies it to the matching form1 menu item.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim nomex As String
        Dim nomexp As String

        ' fimage returns only the file name, which is also used as the name in the images folder.
        nomex = fimage()

        If nomex Is Nothing Then Exit Sub

        Try
            Try
                ' A copy onto the same file is ignored, and the load below then uses the file
                ' already in images. Any other failed copy is reported.
                File.Copy(Me.Open1.FileName, pastaprojeto & "\images\" & nomex, True)
            Catch ex As Exception
                If Not String.Equals(Path.GetFullPath(Me.Open1.FileName), Path.GetFullPath(pastaprojeto & "\images\" & nomex), StringComparison.OrdinalIgnoreCase) Then Throw
            End Try

            ' fquemm turns the ComboBox8 index into the INI key for that entry.
            nomexp = fquemm(Me.ComboBox8.SelectedIndex)

            ' The image is loaded before the INI write. A file that is not a valid image therefore
            ' throws before any setting or menu item changes.
            Me.imagex.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)

            INIWrite(spathg, "imagens", nomexp, nomex, False)

            ' Indexes 0 to 13 each map to one form1 menu item. Any other index only updates the
            ' preview and the INI. Each case loads its own Image from the file.
            Select Case Me.ComboBox8.SelectedIndex
                Case 0
                    form1.SairToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 1
                    form1.ManualToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 2
                    form1.ExportarTelaToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 3
                    form1.ImagemToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 4
                    form1.HTMLToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 5
                    form1.ImprimirToolStripMenuItem1.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 6
                    form1.EnviarEmailToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 7
                    form1.PowerPointToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 8
                    form1.PDFToolStripMenuItem1.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 9
                    form1.AtualizarEmToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 10
                    form1.ToolStripMenuItem21.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 11
                    form1.AbasToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 12
                    form1.DesenvToolStripMenuItem.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
                Case 13
                    form1.Projetom.Image = Image.FromFile(pastaprojeto & "\images\" & nomex)
            End Select
        Catch ex As Exception
            ' The full exception text is shown first, then the translated "invalid image" message.
            MessageBox.Show(Form.ActiveForm, ex.ToString)
            MsgBox(acha_idioma("Imagem inválida!", Nothing, 0))
        End Try
    End Sub

    ''' <summary>
    ''' Shows the open dialog preset to "*.ico". It returns the chosen file's name without its
    ''' folder, or Nothing when the dialog is cancelled or fails.
    ''' </summary>
    Function fimage() As Object

        Try
            Open1.FileName = "*.ico"

            If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                fimage = Me.Open1.SafeFileName
            Else
                fimage = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Removes the stored icon for the selected ComboBox8 entry from spathg and clears the preview.
    ''' form1's menu items are not changed here.
    ''' </summary>
    Private Sub Label57_Click(sender As Object, e As EventArgs) Handles Label57.Click
        Dim quem As String

        quem = fquemm(Me.ComboBox8.SelectedIndex)

        INIDelete(spathg, "imagens", quem)

        Me.imagex.Image = Nothing
    End Sub

    ''' <summary>
    ''' Shows the icon recorded for the newly selected entry in the preview box.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged
        Dim quem As String
        Dim nome As String

        Try
            quem = fquemm(Me.ComboBox8.SelectedIndex)

            nome = INIRead(spathg, "imagens", quem)

            If Trim(nome) = "" Then
                ' When spathg has no entry, a key of the same name in the project's own section is
                ' used instead.
                nome = INIRead(sPath, projeto, quem)
            End If

            If Trim(nome) <> "" Then
                ' A name whose file is missing from images leaves the preview showing whatever it
                ' showed before.
                If File.Exists(pastaprojeto & "\images\" & nome) = True Then
                    Me.imagex.Image = Image.FromFile(pastaprojeto & "\images\" & nome)
                End If
            Else
                ' imag() is called again for the test and for the assignment, so the preview gets
                ' the result of the last call.
                Dim img = imag()

                If imag() IsNot Nothing Then
                    Me.imagex.Image = imag()
                Else
                    Me.imagex.Image = Nothing
                End If
            End If
        Catch ex As Exception
            MsgBox(acha_idioma("Erro ao selecionar imagem: ", Nothing, 0) & ex.Message)
        End Try
    End Sub
End Class
