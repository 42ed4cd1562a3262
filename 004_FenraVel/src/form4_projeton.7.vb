' Manages per-project email scripts and the icons used by the admin form. Each script has an INI
' section named after it plus "_email" in sPath, and a body text file under the project's TXTs
' folder. Selecting a script in ListBox1 loads its settings into the title box, the check boxes
' and the ListBox2, ListBox3, ListBox5 and ListBox6 selections. Saving writes those settings back
' and rebuilds the project's emails_scripts list from ListBox1. A separate button turns the
' current control state into a .bat command line, and the icon handlers store, preview or clear an
' image file per ComboBox8 entry in the spathg INI file.
Imports DevExpress.XtraTab
Imports System.IO
Imports System.Web.UI
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.DirectoryServices
Imports System.Text
Imports Devart.Data
Imports Devart.Data.Oracle
Imports Sap.Data.SQLAnywhere
Imports DevExpress.XtraReports.UI
Imports System.Drawing
Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardWin
Imports DevExpress.DashboardCommon.ViewModel

Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors

Imports DevExpress
Imports DevExpress.Services.Internal
Imports S = System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports DevExpress.XtraPrinting
Imports DevExpress.RichEdit.Export.Rtf
Imports DevExpress.XtraEditors.Internal

Imports DevExpress.Drawing
Imports DevExpress.DataAccess

Partial Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Accepts an empty box or a number from 10 to 30 inclusive. Otherwise it shows a message and
    ''' returns focus, so "9" and "30.5" are rejected and "30" passes. The Text &lt; 10 comparison
    ''' converts the text to a number, which only runs after IsNumeric has passed.
    ''' </summary>
    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs)

        If Trim(TextBox31.Text) <> "" Then

            If IsNumeric(TextBox31.Text) Then

                If TextBox31.Text < 10 Or TextBox31.Text > 30 Then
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
    ''' Applies the same 10 to 30 rule as the TextBox31 handler, to TextBox32.
    ''' </summary>
    Private Sub TextBox32_LostFocus(sender As Object, e As EventArgs)

        If Trim(TextBox32.Text) <> "" Then

            If IsNumeric(TextBox32.Text) Then

                If TextBox32.Text < 10 Or TextBox32.Text > 30 Then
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
        ' The Using block disposes the form4fn dialog once ShowDialog returns.
        Using h As New form4fn
            h.ShowDialog()
        End Using
    End Sub


    Private Sub Button5_Click_1(sender As Object, e As EventArgs)
        form_conexao.ShowDialog()

    End Sub

    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged
        ' In "desenv" mode the box has no effect; otherwise a checked box shows mfuncionalidades
        ' on the admin form.
        If modo <> "desenv" Then

            If CheckBox10.Checked Then
                admin.mfuncionalidades.Visible = True
            Else
                admin.mfuncionalidades.Visible = False
            End If

        End If
    End Sub

    Private Sub CheckBox12_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox12.CheckedChanged
        If modo <> "desenv" Then


            ' Works the opposite way to CheckBox10: checked hides mfiltros, and unchecked shows
            ' it.
            If CheckBox12.Checked Then

                admin.mfiltros.Visible = False
            Else
                admin.mfiltros.Visible = True
            End If

        End If
    End Sub


    ''' <summary>
    ''' Adds the name to ListBox1 only; nothing reaches the INI file until SimpleButton3 saves.
    ''' Cancel or blank input gives an empty string and ends silently. Selecting the new item raises
    ''' ListBox1_SelectedIndexChanged, which loads whatever that section holds.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim resp As String

        resp = InputBox("Nome script:")
        If Trim(resp) = "" Then Exit Sub

        Dim existe As Boolean = False
        For i = 0 To ListBox1.Items.Count - 1
            If Trim(ListBox1.Items(i)) = Trim(resp) Then
                existe = True
                Exit For
            End If
        Next

        If existe = True Then
            MsgBox(acha_idioma("Nome já existe!", Nothing, 0))
            Exit Sub
        End If

        ListBox1.Items.Add(Trim(resp))
        ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
        MsgBox(acha_idioma("Complete os demais dados e não esqueça de clicar em SALVAR !", Nothing, 0))

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The section key is the item plus "_email", so item "vendas" reads section
        ' "vendas_email". The check box values are read as "True"/"False" strings, default
        ' "False", and converted to Boolean on assignment.
        Dim email As String = Trim(ListBox1.SelectedItem & "_email")

        Dim us As String = INIRead(sPath, email, "usuarios")

        'lista as abas existentes em abas
        Dim abs As String = INIRead(sPath, email, "abas")

        TextBox17.Text = INIRead(sPath, email, "titulo")
        CheckBox44.Checked = (INIRead(sPath, email, "somenteimagem", "False", False, False))
        CheckBox57.Checked = (INIRead(sPath, email, "somenteanexo", "False", False, False))
        CheckBox58.Checked = (INIRead(sPath, email, "paisagem", "False", False, False))
        CheckBox59.Checked = (INIRead(sPath, email, "ajustar", "False", False, False))
        CheckBox4.Checked = (INIRead(sPath, email, "xls", "False", False, False))


        ' The body file has no extension, for example pastaprojeto\TXTs\projeto\vendas_email.
        Dim arquivo As String = pastaprojeto & "\TXTs\" & projeto & "\" & email

        TextBox39.Text = ""
        If System.IO.File.Exists(arquivo) Then

            ' Every line read is appended with vbCrLf, so the box ends with a line break even when
            ' the file does not.
            Dim leitor As System.IO.StreamReader = New System.IO.StreamReader(arquivo)
            Dim df As String = ""
            Do While leitor.Peek() <> -1
                df = leitor.ReadLine()
                TextBox39.Text = TextBox39.Text & df & vbCrLf

            Loop
            leitor.Close()

        End If


        ' Users are stored separated by semicolons. Each ListBox2 item is deselected first, then
        ' selected if its trimmed text equals any stored entry.
        Dim lus As String() = Strings.Split(us, ";")
        For i = 0 To ListBox2.Items.Count - 1
            ListBox2.SetSelected(i, False)
            For x = 0 To UBound(lus)
                If Trim(ListBox2.Items(i)) = Trim(lus(x)) Then
                    ListBox2.SetSelected(i, True)
                    Exit For
                End If
            Next
        Next

        Dim las As String() = Strings.Split(abs, ";")
        For i = 0 To ListBox3.Items.Count - 1
            ListBox3.SetSelected(i, False)
            For x = 0 To UBound(las)
                If Trim(ListBox3.Items(i)) = Trim(las(x)) Then
                    ListBox3.SetSelected(i, True)
                    Exit For
                End If
            Next
        Next

        ' Items are stored with "|" in place of "/", so "Aba1|Grafico" becomes "Aba1/Grafico"
        ' before comparing with ListBox5. The same index in ListBox6 is selected, so the two lists
        ' are treated as parallel.
        Dim aitens As String = Replace(INIRead(sPath, email, "itens"), "|", "/")
        If Trim(aitens) <> "" Then
            Dim aitensb As String() = Strings.Split(aitens, ";")

            For i = 0 To ListBox5.Items.Count - 1
                ListBox5.SetSelected(i, False)
                ListBox6.SetSelected(i, False)

                For x = 0 To UBound(aitensb)
                    If Trim(ListBox5.Items(i)) = Trim(aitensb(x)) Then
                        ListBox5.SetSelected(i, True)
                        ListBox6.SetSelected(i, True)
                        Exit For
                    End If
                Next
            Next


        Else
            ' With no saved items, both parallel lists are cleared.
            ListBox5.ClearSelected()
            ListBox6.ClearSelected()
        End If

    End Sub

    ''' <summary>
    ''' Saves the current controls under the selected script's section, using the same keys that
    ''' ListBox1_SelectedIndexChanged reads.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click

        Dim email As String = Trim(ListBox1.SelectedItem & "_email")

        INIWrite(sPath, email, "titulo", TextBox17.Text, False)
        INIWrite(sPath, email, "somenteimagem", CheckBox44.Checked, False)
        INIWrite(sPath, email, "somenteanexo", CheckBox57.Checked, False)
        INIWrite(sPath, email, "paisagem", CheckBox58.Checked, False)
        INIWrite(sPath, email, "ajustar", CheckBox59.Checked, False)
        INIWrite(sPath, email, "xls", CheckBox4.Checked, False)

        Dim arquivo As String = pastaprojeto & "\TXTs\" & projeto & "\" & email
        ' Passing False overwrites the body file instead of appending; the TXTs\projeto folder
        ' must already exist.
        Dim objWriter As New System.IO.StreamWriter(arquivo, False)
        objWriter.Write(TextBox39.Text)
        objWriter.Close()

        Dim us As String = ""

        'lista as abas existentes em abas
        Dim li As String = ""

        ' Joins the selected users with ";", for example "ana;joao". The Trim check adds a
        ' separator only once the string is non-blank.
        For i = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(us) <> "" Then
                us = us & ";"
            End If
            us = us & ListBox2.SelectedItems(i)
        Next

        INIWrite(sPath, email, "usuarios", us, False)

        li = ""
        For i = 0 To ListBox3.SelectedItems.Count - 1

            If Trim(li) <> "" Then
                li = li & ";"
            End If

            li = li & ListBox3.SelectedItems(i)
        Next
        INIWrite(sPath, email, "abas", li, False)


        li = ""
        ' Rewrites emails_scripts from every ListBox1 item, which is how a name added by
        ' SimpleButton2 becomes persistent.
        For i = 0 To ListBox1.Items.Count - 1

            If Trim(li) <> "" Then
                li = li & ";"
            End If

            li = li & ListBox1.Items(i)
        Next

        INIWrite(sPath, projeto, "emails_scripts", li, False)

        'salva itens
        li = ""
        For i = 0 To ListBox6.SelectedIndices.Count - 1
            If Trim(li) <> "" Then
                li = li & ";"
            End If
            li = li & ListBox5.Items(ListBox6.SelectedIndices(i))
        Next

        INIWrite(sPath, email, "itens", Replace(li, "/", "|"), False)

        MsgBox(acha_idioma("Script ", Nothing, 0) & Trim(ListBox1.SelectedItem) & acha_idioma(" salvo!", Nothing, 0))
    End Sub

    ''' <summary>
    ''' Builds the batch file pastaprojeto\BATs\&lt;script&gt;.bat from what the controls show now,
    ''' not from the saved INI values.
    ''' </summary>
    Private Sub SimpleButton1_Click_1(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        Dim arquivo As String = pastaprojeto & "\BATs\" & ListBox1.SelectedItem & ".bat"

        Dim us As String = ""
        For i = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(us) <> "" Then
                us = us & ";"
            End If
            us = us & ListBox2.SelectedItems(i)
        Next

        Dim ui As String = ""
        Dim itens As String = ""

        For i = 0 To ListBox3.SelectedItems.Count - 1

            If Trim(ui) <> "" Then
                ui = ui & ";"
            End If

            ' Each selected tab name becomes "tabpage" plus one more than the index acha_tabi
            ' returns, so index 2 gives "tabpage3".
            ui = ui & "tabpage" & Trim(acha_tabi(ListBox3.SelectedItems(i)) + 1)
        Next

        itens = ui


        ui = ""
        For i = 0 To ListBox6.SelectedItems.Count - 1

            If Trim(ui) <> "" Then
                ui = ui & ";"
            End If

            ' Each selected item becomes "<tabs>|<item>" with the first selected tab's "name/"
            ' prefix removed. With itens "tabpage3" and item "Aba/Grafico" this gives
            ' "tabpage3|Grafico". The prefix removal only fits one tab, hence the check below.
            ui = ui & itens & "|" & Replace(ListBox6.SelectedItems(i), ListBox3.SelectedItem & "/", "")
        Next

        If ui <> "" Then
            ' This warns and stops; no batch file is written.
            If ListBox3.SelectedItems.Count > 1 Then
                MsgBox("Apenas 1 aba por componentes de cada vez é permitido para exportação com items!")
                Exit Sub
            End If
        End If

        ' The default "=" adds an empty field. When the box is checked, that field holds "imagem".
        Dim imagemss As String = "="

        If CheckBox44.Checked = True Then imagemss = "=imagem"


        Dim somenteanexos As String = "="
        ' Unlike imagemss, this flag has no leading "="; the surrounding concatenation supplies
        ' the separators.
        If CheckBox57.Checked = True Then somenteanexos = "somenteanexo"

        Dim porlogin As String = ""
        ' Appended to the client segment, giving for example "cliente/proj/login=ana".
        If nform.xlogin <> "" Then
            porlogin = "/login=" & nform.xlogin
        End If

        Dim objWriter As New System.IO.StreamWriter(arquivo, False, System.Text.Encoding.Default)
        ' The fields are joined with "=". With both flags checked this gives
        ' "...enviaemail:=tabpage3=ana=Titulo=vendas=imagem=somenteanexo=tabpage3|Grafico=False".
        ' With neither checked the middle becomes "vendas====tabpage3|Grafico". The "..\" prefix
        ' is resolved against the current directory when the batch file runs.
        objWriter.WriteLine("..\" & fenravel & " cliente/" & projeto & porlogin & "/enviaemail:=" & itens & "=" & us & "=" & TextBox17.Text & "=" & ListBox1.SelectedItem & imagemss & "=" & somenteanexos & "=" & ui & "=" & CheckBox4.Checked)

        objWriter.Close()
        MsgBox("Script " & arquivo & acha_idioma(" gerado!", Nothing, 0))
    End Sub

    ''' <summary>
    ''' Deletes every key that SimpleButton3 writes for the section and the body file, then removes
    ''' the name and rebuilds emails_scripts from the remaining items.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click

        Dim email As String = Trim(ListBox1.SelectedItem & "_email")
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        INIDelete(sPath, email, "titulo")
        INIDelete(sPath, email, "usuarios")
        INIDelete(sPath, email, "abas")
        INIDelete(sPath, email, "itens")
        INIDelete(sPath, email, "somenteimagem")
        INIDelete(sPath, email, "somenteanexo")
        INIDelete(sPath, email, "paisagem")
        INIDelete(sPath, email, "ajustar")
        INIDelete(sPath, email, "xls")
        If File.Exists(pastaprojeto & "\TXTs\" & projeto & "\" & email) Then File.Delete(pastaprojeto & "\TXTs\" & projeto & "\" & email)

        ' The name is read before RemoveAt because the removal changes the selection.
        Dim nome As String = Trim(ListBox1.SelectedItem)
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)

        Dim li As String = ""
        For i = 0 To ListBox1.Items.Count - 1

            If Trim(li) <> "" Then
                li = li & ";"
            End If

            li = li & ListBox1.Items(i)
        Next

        INIWrite(sPath, projeto, "emails_scripts", li, False)

        MsgBox("Script " & nome & acha_idioma(" removido!", Nothing, 0))

    End Sub

    ''' <summary>
    ''' Copies the chosen icon into the project's images folder and stores only its file name under
    ''' the ComboBox8 entry's key in spathg. It shows the icon in the preview and applies it to the
    ''' matching admin menu item. Index 0 and indices not listed are stored without updating a menu
    ''' item.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        Dim arquivo As String = fimage()

        If arquivo Is Nothing Then Exit Sub
        Try

            ' Image.FromFile keeps its file open while the image is alive, so overwriting an icon
            ' already in use can fail. A copy onto the same file is ignored and the file already
            ' in the folder is loaded; any other failed copy is reported.
            Try
                File.Copy(Open1.FileName, pastaprojeto & "\images\" & arquivo, True)
            Catch ex As Exception
                ' Throw passes the error to the outer Catch, which shows the full exception and
                ' then the invalid-image message.
                If Not String.Equals(Path.GetFullPath(Open1.FileName), Path.GetFullPath(pastaprojeto & "\images\" & arquivo), StringComparison.OrdinalIgnoreCase) Then Throw
            End Try


            Dim que As String = fquemm(ComboBox8.SelectedIndex)

            imagex.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)

            INIWrite(spathg, "imagens", que, arquivo, False)

            Select Case ComboBox8.SelectedIndex
                Case 1
                    admin.ajudamanual.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)
                Case 2
                    admin.exportarimagem.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)
                Case 3
                    admin.exportarimagem.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)
                Case 4
                    admin.exportarhtml.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)
                Case 5
                    admin.exportarimprimir.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)
                Case 6
                    admin.exportaremail.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)

                Case 7
                    admin.exportarppt.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)

                Case 8
                    admin.exportarpdf.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)
                Case 12
                    admin.mdesenvolvimento.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)
                Case 13
                    admin.mfuncionalidades.Image = Image.FromFile(pastaprojeto & "\images\" & arquivo)
                Case 0 'sair


            End Select

        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.ToString)
            MsgBox(acha_idioma("Imagem inválida!", Nothing, 0))

        End Try

    End Sub


    ''' <summary>
    ''' Returns just the chosen file's name, or Nothing on cancel or error. The full path stays in
    ''' Open1.FileName, which Button8_Click uses as the copy source.
    ''' </summary>
    Function fimage()

        Try
            ' Setting "*.ico" as the initial file name makes the dialog open showing .ico files.
            Open1.FileName = "*.ico"
            If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Return Open1.SafeFileName()
            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
        Return Nothing
    End Function


    ''' <summary>
    ''' Removes only the stored key and clears the preview; the copied file and any admin menu image
    ''' stay as they are.
    ''' </summary>
    Private Sub Label57_Click(sender As Object, e As EventArgs) Handles Label57.Click
        Dim que As String = fquemm(ComboBox8.SelectedIndex)

        INIDelete(spathg, "imagens", que)
        imagex.Image = Nothing

    End Sub

    ''' <summary>
    ''' Looks for the image name first under "imagens" in spathg, then under the project section in
    ''' sPath, and finally falls back to imag(). If a name is found but its file is missing, the
    ''' preview keeps its previous image.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged

        Try
            Dim que As String = fquemm(ComboBox8.SelectedIndex)
            Dim lm As String = INIRead(spathg, "imagens", que)
            If Trim(lm) = "" Then lm = INIRead(sPath, projeto, que)

            If Trim(lm) <> "" Then
                If System.IO.File.Exists(pastaprojeto & "\images\" & lm) Then
                    imagex.Image = Image.FromFile(pastaprojeto & "\images\" & lm)
                End If

            Else
                imag()
                If imag() IsNot Nothing Then
                    imagex.Image = imag()

                Else
                    imagex.Image = Nothing
                End If
            End If

        Catch ex As Exception
            MsgBox(acha_idioma("Erro ao selecionar imagem" & vbCrLf & "             ", Nothing, 0) & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Searches every tab and keeps the last one whose trimmed text matches; it returns Nothing
    ''' when no tab matches.
    ''' </summary>
    Function acha_tab(ByVal nome As String) As XtraTabPage
        Dim xtr As XtraTabPage = Nothing
        For y = 0 To TabControl1.TabPages.Count - 1
            If Trim(TabControl1.TabPages(y).Text) = Trim(nome) Then
                xtr = TabControl1.TabPages(y)
            End If
        Next
        Return xtr

    End Function

End Class
