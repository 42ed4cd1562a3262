Imports DevExpress.XtraEditors
Public Class Form_button
    Public varg As String
    ''' <summary>
    ''' Fills the editor from the layout.ini section named after the selected button on nform, so
    ''' the form must open only after nform.cbutton is set; salvar later writes the same keys back
    ''' to the same section.
    ''' </summary>
    Private Sub Form3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        status.Text = ""
        Me.Top = 100
        ' Cleared on each open; only a confirmed delete sets it back to True, so nform can tell
        ' whether this session removed the button.
        nform.indelete = False
        textbox1.ContextMenuStrip = ContextMenuStrip1
        Dim vc As String
        ' The preview label starts with the live button's font and colours, so saving without
        ' changes keeps the button's current look.
        Label1.Font = nform.cbutton.Font
        Label1.ForeColor = nform.cbutton.ForeColor
        Label1.BackColor = nform.cbutton.BackColor
        Dim vold As String = CurrentTabFolder()

        ' salvar builds this path the same way, so load and save use one file for the current tab.
        Dim vpi = pastaprojeto & "\" & pasta & "\ini\" & vold & "\layout.ini"
        vc = INIRead(vpi, nform.cbutton.Name, "text", "", False, False)
        Label1.Text = vc
        TextBox8.Text = Label1.Text
        vc = INIRead(vpi, nform.cbutton.Name, "width", "", False, False)
        TextBox10.Text = vc
        ' The default is "False" rather than empty because CBool("") would throw when the key is
        ' missing.
        vc = INIRead(vpi, nform.cbutton.Name, "fixa", "False", False, False)
        CheckBox2.Checked = CBool(vc)
        vc = INIRead(vpi, nform.cbutton.Name, "right", "False", False, False)
        CheckBox4.Checked = CBool(vc)

        Dim vpmm = vvpath + "\" & nform.cbutton.Name & ".memo"
        ' A .memo file takes precedence over the "value" key, which is only a fallback for entries
        ' that have no memo file yet.
        If System.IO.File.Exists(vpmm) = True Then
            Dim objReader As New System.IO.StreamReader(vpmm)
            Dim sline As String = ""
            Do While objReader.Peek() <> -1
                ' Lines read back are joined with CrLf. The one CrLf that WriteLine adds at the end
                ' is removed before the text reaches the memo.
                sline = sline & objReader.ReadLine & vbCrLf
            Loop
            objReader.Close()
            ' For a memo saved from an empty box, the file holds a single CrLf; the loop builds
            ' CrLf and this trim turns it back into "".
            If sline.EndsWith(vbCrLf) Then sline = sline.Substring(0, sline.Length - 2)
            textbox1.Text = sline
        Else
            vc = INIRead(vpi, nform.cbutton.Name, "value", "", False, False)
            textbox1.Text = vc
        End If


        vc = INIRead(vpi, nform.cbutton.Name, "id", "", False, False)
        TextBox18.Text = vc

        vc = INIRead(vpi, nform.cbutton.Name, "conexao", "", False, False)
        TextBox17.Text = vc

        vc = INIRead(vpi, nform.cbutton.Name, "conexaotipo", "", False, False)
        ComboBox5.Text = vc


        ' Applies the project-wide query font and colours to the memo before the remaining fields
        ' are filled.
        qfonte()

        Dim vfonte As String
        vfonte = INIRead(vpi, nform.cbutton.Name, "query_fonte", "", False, False)
        label4.Text = nform.cbutton.Name

        ' The tab index is zero-based, so the first tab shows as "Tabpage1".
        label56.Text = "Tabpage" & CStr(nform.TabControl1.SelectedTabPageIndex + 1)

        ' vgauge is shared state; it is set to the edited button's name here and again after each
        ' save.
        vgauge = nform.cbutton.Name

    End Sub
    Private Sub QueryBuilderToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles QueryBuilderToolStripMenuItem.Click
        Form16_qbuilder.Tag = textbox1.Text
        Form16_qbuilder.ShowDialog()

        ' The query builder returns its result through Tag; an empty Tag means nothing was chosen,
        ' and the memo keeps its text.
        If Form16_qbuilder.Tag <> "" Then
            textbox1.Text = Form16_qbuilder.Tag
        Else
        End If
    End Sub
    Private Sub TextBox8_TextChanged_1(sender As System.Object, e As System.EventArgs) Handles TextBox8.TextChanged

        ' The "text" key is saved from Label1, so edits here reach the file only through this
        ' preview.
        Label1.Text = TextBox8.Text
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' A width applies only to a fixed-size button, which is also the only case where salvar
        ' checks that the width is numeric.
        If CheckBox2.Checked = True Then
            TextBox10.Enabled = True
        Else
            TextBox10.Enabled = False
        End If
    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()

    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub ExcluirToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ExcluirToolStripMenuItem1.Click
        If MessageBox.Show(Form.ActiveForm, "Tem certeza que deseja excluir o label " & nform.cbutton.Text & " ?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' The section defaults to the selected tab's index plus one, and a positive number
            ' from acha_tabn on the tab text replaces it; when that text does not parse, the
            ' exception is swallowed and the default stays.
            Dim vtit = "Tabpage" & Trim(CStr(nform.TabControl1.SelectedTabPageIndex + 1))

            Try
                Dim novotit As Integer = CInt(Trim(acha_tabn(tabp.Text)))
                If novotit > 0 Then
                    vtit = "Tabpage" & Trim(CStr(novotit))
                End If

            Catch ex As Exception
            End Try

            ' Removes the button's whole section, then the control itself from nform; the .memo
            ' file is left on disk.
            INIDeleteSec(pastaprojeto & "\" & pasta & "\ini\" & vtit & "\layout.ini", nform.cbutton.Name)
            nform.apaga(nform.cbutton.Name)
            status.Text = "Label excluido."
            nform.indelete = True
        End If


    End Sub

    'fonte da query
    Private Sub QuerysToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        FontDialog1.Font = Label1.Font

        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            textbox1.Font = FontDialog1.Font
            INIWrite(vpath, nform.cbutton.Name, "query_fonte", FontDialog1.Font.ToString, False)
            INIWrite(vpath, nform.cbutton.Name, "query_estilo", CStr(CInt(textbox1.Font.Style)), False)
        End If

    End Sub

    Public Sub salvar()
        status.Text = ""
        ' When valida fails, status stays empty, nothing is written, and SalvarESair therefore
        ' does not close the form.
        If valida(textbox1.Text, 0, 1) = True Then

            status.Text = ""
            ' isok returns the name of the first field that is not numeric, or "" when every field
            ' passes.
            Dim vmsg = isok(Me)

            If vmsg <> "" Then
                MessageBox.Show("Conteúdo: " & vmsg & " deve ser numérico!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim vold As String = CurrentTabFolder()

            Dim vpi = pastaprojeto & "\" & pasta & "\ini\" & vold & "\layout.ini"

            If CheckBox2.Checked = True Then
                If IsNumeric(TextBox10.Text) = False Then
                    status.Text = "Largura deve ser numérico!"
                    Exit Sub
                End If
            End If

            Dim vpmm = vvpath + "\" & nform.cbutton.Name & ".memo"
            ' False overwrites the memo file, and WriteLine adds the trailing CrLf that Form3_Load
            ' strips.
            Dim objWriter As New System.IO.StreamWriter(vpmm, False)
            objWriter.WriteLine(textbox1.Text)
            objWriter.Close()

            ' Clearing "value" leaves the memo file as the only copy of the text.
            INIWrite(vpi, nform.cbutton.Name, "value", "", False)

            INIWrite(vpi, nform.cbutton.Name, "id", TextBox18.Text, False)

            INIWrite(vpi, nform.cbutton.Name, "conexao", TextBox17.Text, False)

            INIWrite(vpi, nform.cbutton.Name, "conexaotipo", ComboBox5.Text, False)

            INIWrite(vpi, nform.cbutton.Name, "width", TextBox10.Text, False)
            INIWrite(vpi, nform.cbutton.Name, "fixa", CStr(CheckBox2.Checked), False)

            INIWrite(vpi, nform.cbutton.Name, "right", CStr(CheckBox4.Checked), False)

            ' These two colours go to the project-wide file as ARGB integers taken from the live
            ' button, not from the preview label.
            INIWrite(sPath, projeto, "label_backcolor", CStr(nform.cbutton.BackColor.ToArgb), False)
            INIWrite(sPath, projeto, "label_forecolor", CStr(nform.cbutton.ForeColor.ToArgb), False)

            INIWrite(vpi, nform.cbutton.Name, "text", Label1.Text, False)
            INIWrite(vpi, nform.cbutton.Name, "font", Label1.Font.ToString, False)

            ' Color.Name is a known name such as "Red" for named colours, and a hex ARGB string
            ' for custom ones.
            INIWrite(vpi, nform.cbutton.Name, "forecolor", Label1.ForeColor.Name, False)
            INIWrite(vpi, nform.cbutton.Name, "backcolor", Label1.BackColor.Name, False)
            ' Position comes from the button as it sits on nform, so moving it there and saving
            ' here stores the new spot.
            INIWrite(vpi, nform.cbutton.Name, "left", CStr(nform.cbutton.Left), False)

            INIWrite(vpi, nform.cbutton.Name, "top", CStr(nform.cbutton.Top), False)
            INIWrite(vpi, nform.cbutton.Name, "transparencia", ComboBox3.Text, False)

            ' Style is stored as the FontStyle flag value, e.g. Bold (1) plus Italic (2) is saved
            ' as "3".
            INIWrite(vpi, nform.cbutton.Name, "estilo", CStr(CInt(Label1.Font.Style)), False)

            vgauge = nform.cbutton.Name
            ' The backup is taken after every key is written and overwritten on each save, so it
            ' always mirrors the latest saved layout.
            System.IO.File.Copy(pastaprojeto & "\" & pasta & "\ini\" & vold & "\layout.ini", pastaprojeto & "\" & pasta & "\ini\" & vold & "\layout Backup.ini", True)

            status.Text = "Layout salvo."
        End If

    End Sub
    Private Sub SalvarESairToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        ' Closing depends on this exact status text, which salvar sets only at the end of a
        ' complete save.
        If status.Text = "Layout salvo." Then Me.Close()
    End Sub

    Private Sub CorDasLetrasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CorDasLetrasToolStripMenuItem.Click
        ColorDialog1.Color = Label1.ForeColor

        If ColorDialog1.ShowDialog() Then
            Label1.ForeColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub CorDoFundoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CorDoFundoToolStripMenuItem.Click
        ColorDialog1.Color = Label1.BackColor

        If ColorDialog1.ShowDialog() Then
            Label1.BackColor = ColorDialog1.Color
            ' The chosen colour is kept in varg in Color.ToString form, e.g. "Color [Red]".
            varg = ColorDialog1.Color.ToString()
        End If

    End Sub

    Private Sub FonteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FonteToolStripMenuItem.Click
        FontDialog1.Font = Label1.Font

        If FontDialog1.ShowDialog() Then
            Label1.Font = FontDialog1.Font
        End If

    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        'abre com a queryatual em tag e retorna para Tag se houver valor 
        Form16_qbuilder.Tag = textbox1.Text
        Form16_qbuilder.ShowDialog()

        If Form16_qbuilder.Tag <> "" Then
            textbox1.Text = Form16_qbuilder.Tag
        Else
        End If
    End Sub

    Public Sub qfonte()
        'le a fonte definida para as querys como font e carrega no memo 
        Dim fo = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        ' Nothing means no usable saved font, and the memo keeps its current one.
        If fo IsNot Nothing Then
            textbox1.Font = fo
        Else
        End If

        Dim vf = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        If vf <> "" Then
            Try
                ' The value is an ARGB integer; e.g. "-16777216" gives opaque black, while text
                ' that is not a number is ignored and the colour stays.
                textbox1.BackColor = Color.FromArgb(CInt(vf))
            Catch ex As Exception

            End Try

        End If

        vf = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        If vf <> "" Then
            Try
                textbox1.ForeColor = Color.FromArgb(CInt(vf))
            Catch ex As Exception

            End Try
        End If

    End Sub

End Class
