' Manages project settings on this form: the application icon, font and colours for three query
' text boxes, numeric range checks, named email scripts and per-menu images. Each email script is
' a name in ListBox1 with an INI section "<name>_email" (titulo, usuarios, abas) in form1.sPath
' and a body text file under TXTs\<projeto>. Selecting a script loads those values, SimpleButton3
' saves them, SimpleButton1 turns them into a batch command line, and SimpleButton4 deletes them.
' Menu images are stored in the "imagens" section of form1.spathg, keyed by fquemm of the
' ComboBox8 index. Open1 is shared by the icon and image pickers, and all paths are built from
' form1.pastaprojeto and projeto.
Imports System.IO
Imports System.Drawing
Imports System.Security.Cryptography
Imports DevExpress.XtraCharts
Imports Devart.Data.Universal
Imports FirebirdSql.Data.FirebirdClient
Imports Devart.Data
Imports System.Runtime.InteropServices.Marshal
Imports DevExpress.XtraRichEdit
Imports ActiveDatabaseSoftware.ActiveQueryBuilder
Imports DevExpress.DashboardWin
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.Excel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid
Imports DevExpress.DataProcessing
Partial Public Class form4_projeto
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            ' Pre-filling the name box with "*.ico" makes the dialog open showing an icon pattern.
            Open1.FileName = "*.ico"
            If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName
                ' A failed preview or copy is swallowed here. The Icon below is then built from
                ' whatever file already sits in images, and if none exists the constructor throws
                ' into the outer Catch.
                Try
                    PictureBox3.Load(Open1.FileName)
                    File.Copy(Open1.FileName, form1.pastaprojeto & "\images\" & projeto & ".ico", True)
                Catch ex As Exception

                End Try
                ' The same Icon instance is shared by the main form, its tray icon and this form.
                Dim icon1 As Icon = New Icon(form1.pastaprojeto & "\images\" & projeto & ".ico")
                form1.Icon = icon1
                form1.NotifyIcon1.Icon = icon1
                Me.Icon = icon1
            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged
        ' Checking one box unchecks the other. The handler this triggers does nothing, because its
        ' box is now unchecked, so the two never loop. Both boxes may be unchecked at the same
        ' time.
        If CheckBox6.Checked = True Then
            CheckBox7.Checked = False
        End If
    End Sub

    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged
        If CheckBox7.Checked = True Then
            CheckBox6.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' These three menu handlers only forward to form1, which does the actual appearance work.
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
    ''' <summary>
    ''' Applies the project's stored query font and colours to TextBox5, TextBox20 and TextBox23
    ''' together, so all three always match.
    ''' </summary>
    Sub qfonte()

        Dim miFont As Font

        miFont = form1.FontFromString(INIRead(form1.sPath, projeto, "query_fonte", "", False, False))
        ' FontFromString may yield Nothing, for example when no font is stored; the current fonts
        ' are then kept.
        If miFont IsNot Nothing Then
            TextBox5.Font = miFont
            TextBox20.Font = miFont
            TextBox23.Font = miFont
        End If
        Dim cFont As String
        cFont = INIRead(form1.sPath, projeto, "query_fonte_fundo", "", False, False)
        If cFont <> "" Then
            Try
                ' Colours are stored as signed ARGB integers. For example "-16777216" is
                ' 0xFF000000, which is opaque black. A non-numeric value makes CInt throw, and the
                ' current colours are kept.
                TextBox5.BackColor = Color.FromArgb(CInt(cFont))
                TextBox20.BackColor = Color.FromArgb(CInt(cFont))
                TextBox23.BackColor = Color.FromArgb(CInt(cFont))
            Catch ex As Exception

            End Try
        End If
        cFont = INIRead(form1.sPath, projeto, "query_fonte_letras", "", False, False)
        If cFont <> "" Then
            Try
                TextBox5.ForeColor = Color.FromArgb(CInt(cFont))
                TextBox20.ForeColor = Color.FromArgb(CInt(cFont))
                TextBox23.ForeColor = Color.FromArgb(CInt(cFont))
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs)
        ' Blank input is accepted. Otherwise, the late-bound comparison converts the text to a
        ' number: "9" and "30.5" are rejected, while "10" and "30" pass. Focus() puts the caret
        ' back in the box so the user corrects it.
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

    Private Sub TextBox32_LostFocus(sender As Object, e As EventArgs) Handles TextBox32.LostFocus
        ' Applies the same 10 to 30 rule as TextBox31.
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
        ' Using disposes the filter dialog once its modal session ends.
        Using f4f As New Form4f
            f4f.ShowDialog()
        End Using
    End Sub
    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        form_conexao.ShowDialog()
    End Sub

    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged
        ' In "desenv" mode these checkboxes leave the main menu alone. Otherwise CheckBox10 shows
        ' Projetom when checked.
        If modo <> "desenv" Then
            If CheckBox10.Checked = True Then
                form1.Projetom.Visible = True
            Else
                form1.Projetom.Visible = False
            End If
        End If
    End Sub

    Private Sub CheckBox12_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox12.CheckedChanged
        ' The logic is inverted compared with CheckBox10: checking CheckBox12 hides
        ' ToolStripMenuItem21.
        If modo <> "desenv" Then
            If CheckBox12.Checked = True Then
                form1.ToolStripMenuItem21.Visible = False
            Else
                form1.ToolStripMenuItem21.Visible = True
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim str As String = InputBox("Nome script:")
        ' Names are compared after trimming, and a blank or cancelled InputBox adds nothing. The
        ' new name exists only in the list until SimpleButton3 rewrites "emails_scripts".
        If Trim(str) <> "" Then
            Dim flag As Boolean = False
            For i As Integer = 0 To ListBox1.Items.Count - 1
                If Trim(ListBox1.Items(i)) = Trim(str) Then
                    flag = True
                    Exit For
                End If
            Next
            If flag Then
                MsgBox(acha_idioma("Nome já existe!", Nothing, 0))
            Else
                ListBox1.Items.Add(Trim(str))
                ' Selecting the new item raises SelectedIndexChanged, which loads whatever INI
                ' values exist for that name, usually none.
                ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
                MsgBox(acha_idioma("Complete os demais dados e não esqueça de clicar em SALVAR !", Nothing, 0))
            End If

        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim abas As String
        Dim usuarios As String
        ' The INI section name is the item text plus "_email", trimmed. With no selection it
        ' becomes just "_email".
        Dim email As String = Trim(ListBox1.SelectedItem & "_email")
        usuarios = INIRead(form1.sPath, email, "usuarios")
        abas = INIRead(form1.sPath, email, "abas")
        TextBox17.Text = INIRead(form1.sPath, email, "titulo")

        Dim arquivo = form1.pastaprojeto & "\TXTs\" & projeto & "\" & email
        ' TextBox39 is cleared only when the body file exists. Each line is re-joined with vbCrLf,
        ' so the box text always ends in a line break.
        If System.IO.File.Exists(arquivo) Then
            Dim sr As StreamReader
            sr = New StreamReader(arquivo)
            Dim line1 As String = ""

            TextBox39.Text = ""
            Do While sr.Peek <> -1
                line1 = sr.ReadLine()
                TextBox39.Text = TextBox39.Text & line1 & vbCrLf
            Loop
            sr.Close()
        End If

        Dim arrLines() As String
        Dim arrLines2() As String
        ' usuarios and abas are semicolon lists. An item is selected exactly when its trimmed text
        ' equals a trimmed entry. For example "u1; u2" selects items "u1" and "u2" and deselects
        ' all others.
        arrLines2 = Split(usuarios, ";")
        For i As Integer = 0 To ListBox2.Items.Count - 1
            ListBox2.SetSelected(i, False)
            For j As Integer = 0 To UBound(arrLines2)
                If Trim(ListBox2.Items(i)) = Trim(arrLines2(j)) Then
                    ListBox2.SetSelected(i, True)
                    Exit For
                End If
            Next
        Next
        arrLines = Split(abas, ";")
        For i As Integer = 0 To ListBox3.Items.Count - 1
            ListBox3.SetSelected(i, False)
            For j As Integer = 0 To UBound(arrLines)
                If Trim(ListBox3.Items(i)) = Trim(arrLines(j)) Then
                    ListBox3.SetSelected(i, True)
                    Exit For
                End If
            Next
        Next
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim str As String
        Dim email As String = Trim(ListBox1.SelectedItem & "_email")
        ' The TXTs\<projeto> folder is not created here, so StreamWriter throws if it is missing.
        ' Passing False overwrites the previous body.
        INIWrite(form1.sPath, email, "titulo", TextBox17.Text, False)
        Dim path = form1.pastaprojeto & "\TXTs\" & projeto & "\" & email
        Dim sw As New StreamWriter(path, False)
        sw.Write(TextBox39.Text)
        sw.Close()

        str = ""
        ' Selected items are joined with ";" in selection order, the same format the selection
        ' loader splits.
        For i As Integer = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(str) <> "" Then
                str = str & ";"
            End If
            str = str & ListBox2.SelectedItems(i)
        Next
        INIWrite(form1.sPath, email, "usuarios", str, False)
        str = ""
        For i As Integer = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(str) <> "" Then
                str = str & ";"
            End If
            str = str & ListBox3.SelectedItems(i)
        Next
        INIWrite(form1.sPath, email, "abas", str, False)

        str = ""

        ' The full ListBox1 list is rewritten, which is what makes names added with SimpleButton2
        ' persistent.
        For i As Integer = 0 To ListBox1.Items.Count - 1
            If Trim(str) <> "" Then
                str = str & ";"
            End If
            str = str & ListBox1.Items(i)
        Next
        INIWrite(form1.sPath, projeto, "emails_scripts", str, False)

        MsgBox(acha_idioma("Script ", Nothing, 0) & Trim(ListBox1.SelectedItem) & acha_idioma(" salvo!", Nothing, 0))
    End Sub

    ''' <summary>
    ''' Writes BATs\&lt;script&gt;.bat containing one command line built from the current on-screen
    ''' selections, not from the saved INI values.
    ''' </summary>
    Private Sub SimpleButton1_Click_1(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim str As String
        Dim abas As String
        Dim path = form1.pastaprojeto & "\BATs\" & ListBox1.SelectedItem & ".bat"
        Dim sw As New StreamWriter(path, False)
        str = ""
        For i As Integer = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(str) <> "" Then
                str = str & ";"
            End If
            str = str & ListBox2.SelectedItems(i)
        Next
        abas = ""
        For i As Integer = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(abas) <> "" Then
                abas = abas & ";"
            End If
            ' Tabs are written as "tabpage" plus one more than form1.acha_tabi's result. For
            ' example, a result of 2 gives "tabpage3".
            abas = abas & "tabpage" & Trim(form1.acha_tabi(ListBox3.SelectedItems(i)) + 1)
        Next
        Dim ig As String = ""
        ' The executable becomes quavinoapp.exe for the 32-bit version and quavinoapp64.exe
        ' otherwise.
        If form1.versao = "32" Then
            ig = ""
        Else
            ig = "64"
        End If
        Dim im As String = ""
        If CheckBox44.Checked Then
            im = "=imagem"
        End If
        ' Fields are separated by "=". For example: ..\quavinoapp64.exe
        ' cliente/P/enviaemail:=tabpage1;tabpage3=u1;u2=Title=s1=imagem. A title containing "="
        ' would therefore shift the later fields. The "..\" path resolves against the working
        ' directory the batch file runs from.
        sw.WriteLine("..\quavinoapp" & ig & ".exe cliente/" & projeto & "/enviaemail:=" & abas & "=" & str & "=" & TextBox17.Text & "=" & ListBox1.SelectedItem & im)
        sw.Close()
        MsgBox("Script " & path & acha_idioma(" gerado!", Nothing, 0))
    End Sub

    ''' <summary>
    ''' The three INI keys and the body text file are removed. Any generated batch file is left
    ''' in place.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' Without a selection, nothing is deleted.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim str As String
        Dim email As String = Trim(ListBox1.SelectedItem & "_email")
        Dim nome As String = Trim(ListBox1.SelectedItem)
        INIDelete(form1.sPath, email, "titulo")
        INIDelete(form1.sPath, email, "usuarios")
        INIDelete(form1.sPath, email, "abas")
        If File.Exists(form1.pastaprojeto & "\TXTs\" & projeto & "\" & email) Then File.Delete(form1.pastaprojeto & "\TXTs\" & projeto & "\" & email)
        ' Unlike adding, removal is saved at once by rewriting "emails_scripts" from the remaining
        ' items.
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        str = ""
        For i As Integer = 0 To ListBox1.Items.Count - 1
            If Trim(str) <> "" Then
                str = str & ";"
            End If
            str = str & ListBox1.Items(i)
        Next
        INIWrite(form1.sPath, projeto, "emails_scripts", str, False)
        MsgBox("Script " & nome & acha_idioma(" removido!", Nothing, 0))
    End Sub


    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' fimage returns only the bare file name, which is used as the target name in images,
        ' while Open1.FileName still holds the full source path.
        Dim ima As String = fimage()
        If ima Is Nothing Then Exit Sub
        Try
            Try
                ' Image.FromFile keeps its source file locked while the image is alive, so
                ' overwriting a file already shown in a menu can fail. A copy onto the same file is
                ' ignored and the copy already in images is loaded below; any other is reported.
                File.Copy(Open1.FileName, form1.pastaprojeto & "\images\" & ima, True)
            Catch ex As Exception
                If Not String.Equals(Path.GetFullPath(Open1.FileName), Path.GetFullPath(form1.pastaprojeto & "\images\" & ima), StringComparison.OrdinalIgnoreCase) Then Throw
            End Try
            ' fquemm turns the combo index into the INI key that identifies the menu item.
            Dim quem As String = fquemm(ComboBox8.SelectedIndex)
            imagex.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
            ' Only the file name is stored, so the image must stay in the project's images folder.
            INIWrite(form1.spathg, "imagens", quem, ima, False)
            ' Indexes 0 to 13 each map to one main-form menu item, and each gets its own Image
            ' loaded from the file. Any other index still saves the INI entry but changes no menu.
            Select Case ComboBox8.SelectedIndex
                Case 0
                    form1.SairToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 1
                    form1.ManualToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 2
                    form1.ExportarTelaToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 3
                    form1.ImagemToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 4
                    form1.HTMLToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 5
                    form1.ImprimirToolStripMenuItem1.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 6
                    form1.EnviarEmailToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 7
                    form1.PowerPointToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 8
                    form1.PDFToolStripMenuItem1.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 9
                    form1.AtualizarEmToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 10
                    form1.ToolStripMenuItem21.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 11
                    form1.AbasToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 12
                    form1.DesenvToolStripMenuItem.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
                Case 13
                    form1.Projetom.Image = Image.FromFile(form1.pastaprojeto & "\images\" & ima)
            End Select
        Catch ex As Exception
            ' The full exception text is shown first, then a short translated message.
            MessageBox.Show(ActiveForm, ex.ToString)
            MsgBox(acha_idioma("Imagem inválida!", Nothing, 0))
        End Try
    End Sub

    ''' <summary>
    ''' Returns the chosen file name without its folder, or Nothing on cancel. If the dialog throws,
    ''' the message is shown and the function ends without a Return, so it also yields Nothing,
    ''' which Button8 treats as a cancel.
    ''' </summary>
    Function fimage()
        Try
            Open1.FileName = "*.ico"
            If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Return Open1.SafeFileName
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Function

    Private Sub Label57_Click(sender As Object, e As EventArgs) Handles Label57.Click
        ' Only the stored override and the preview are removed. Menu images already applied and
        ' the file in images stay as they are.
        Dim quem As String = fquemm(ComboBox8.SelectedIndex)
        INIDelete(form1.spathg, "imagens", quem)
        imagex.Image = Nothing
    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged
        Try
            Dim arqimag As String
            Dim quem As String = fquemm(ComboBox8.SelectedIndex)
            ' The override in spathg's "imagens" section wins. When it is blank, the same key is
            ' looked up in the project's section of sPath.
            arqimag = INIRead(form1.spathg, "imagens", quem)
            If Trim(arqimag) = "" Then
                arqimag = INIRead(form1.sPath, projeto, quem)
            End If

            If Trim(arqimag) <> "" Then
                ' A stored name whose file is missing leaves the previous preview on screen.
                If System.IO.File.Exists(form1.pastaprojeto & "\images\" & arqimag) Then
                    imagex.Image = Image.FromFile(form1.pastaprojeto & "\images\" & arqimag)
                End If
            Else
                ' When neither INI holds a name, the default from imag() is shown. If that is
                ' Nothing, the preview is cleared.
                Dim im As Image = imag()
                If imag() IsNot Nothing Then
                    imagex.Image = imag()
                Else
                    imagex.Image = Nothing
                End If
            End If
        Catch ex As Exception
            MsgBox(acha_idioma("Erro ao selecionar imagem: ", Nothing, 0) & ex.Message)
        End Try
    End Sub


End Class
