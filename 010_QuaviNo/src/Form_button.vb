' Loads the layout settings of the control held in form1.cbutton into this editor, lets the user
' change its caption, colours, font, width and memo text, and writes them back or deletes them.
' Settings live in a section named after the control inside the tab folder's layout.ini, while the
' memo text goes to a separate .memo file under vvpath. Label1 is a preview: appearance dialogs
' change only Label1, and salvar copies Label1's text, font and colours into the INI. Several
' module-level values (form1.indelete, vgauge, varg) are shared with other forms and set here.
Imports DevExpress.Dashboard
Imports DevExpress.Utils
Imports DevExpress.XtraScheduler
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.IO

Public Class Form_button

    ''' <summary>
    ''' Receives the chosen background colour as text when the background colour dialog is
    ''' confirmed.
    ''' </summary>
    Public varg As String
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim temp As String
        Dim vfonte As String
        Dim vfile As String
        Dim vfilez As String
        Dim shortpath As String

        Me.status.Text = ""
        Me.Top = 100

        ' Cleared on every load so that only an Excluir during this session leaves it True.
        form1.indelete = False
        Me.textbox1.ContextMenuStrip = ContextMenuStrip1

        ' Label1 starts as a copy of the real control's look; edits go to the copy until salvar
        ' persists them.
        Me.Label1.Font = form1.cbutton.Font
        Me.Label1.ForeColor = form1.cbutton.ForeColor
        Me.Label1.BackColor = form1.cbutton.BackColor

        shortpath = CurrentTabFolder()
        ' If CurrentTabFolder returns Tabpage2, this reads
        ' <pastaprojeto>\<pasta>\ini\Tabpage2\layout.ini, and salvar writes to that same file.
        vfile = pastaprojeto & "\" & pasta & "\ini\" & shortpath & "\layout.ini"

        Me.Label1.Text = INIRead(vfile, form1.cbutton.Name, "text", "", False, False)
        Me.TextBox8.Text = Me.Label1.Text

        Me.TextBox10.Text = INIRead(vfile, form1.cbutton.Name, "width", "", False, False)
        ' The INI holds these flags as text, written by salvar from CheckBox.Checked, and they are
        ' converted back to Boolean here; the default "False" applies when the key is absent.
        Me.CheckBox2.Checked = INIRead(vfile, form1.cbutton.Name, "fixa", "False", False, False)
        Me.CheckBox4.Checked = INIRead(vfile, form1.cbutton.Name, "right", "False", False, False)

        ' The memo file takes precedence over the INI "value" key, which salvar always blanks, so
        ' the key is only a fallback for controls never saved with a memo.
        vfilez = vvpath & "\" & form1.cbutton.Name & ".memo"
        If File.Exists(vfilez) Then
            Dim objStreamReader1 As StreamReader
            objStreamReader1 = New StreamReader(vfilez)
            temp = ""
            While objStreamReader1.Peek() <> -1
                ' Lines read back are joined with CRLF. The one CRLF that WriteLine adds at the end
                ' is removed before the text reaches the memo.
                temp = temp & objStreamReader1.ReadLine() & ControlChars.CrLf
            End While
            objStreamReader1.Close()
            If temp.EndsWith(vbCrLf) Then temp = temp.Substring(0, temp.Length - 2)
            Me.textbox1.Text = temp
        Else
            Me.textbox1.Text = INIRead(vfile, form1.cbutton.Name, "value", "", False, False)
        End If
        Me.TextBox18.Text = INIRead(vfile, form1.cbutton.Name, "id", "", False, False)
        Me.TextBox17.Text = INIRead(vfile, form1.cbutton.Name, "conexao", "", False, False)
        Me.ComboBox5.Text = INIRead(vfile, form1.cbutton.Name, "conexaotipo", "", False, False)

        qfonte()

        ' vfonte is read but not used further in this method.
        vfonte = INIRead(vfile, form1.cbutton.Name, "query_fonte", "", False, False)

        Me.label4.Text = form1.cbutton.Name
        ' Shows the 1-based tab number, e.g. selected index 0 gives "Tabpage1".
        Me.label56.Text = "Tabpage" & (form1.TabControl1.SelectedTabPageIndex + 1)


        If Me.TextBox18.Text = "" Then
        End If
        ' Publishes the edited control's name to shared state; salvar sets it again.
        vgauge = form1.cbutton.Name

    End Sub
    Private Sub QueryBuilderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QueryBuilderToolStripMenuItem.Click

        ' Tag is the channel both ways: the current text goes in, and a non-empty Tag on return
        ' replaces it, so an empty Tag keeps the old text.
        Form16_qbuilder.Tag = Me.textbox1.Text
        Form16_qbuilder.ShowDialog()

        If Form16_qbuilder.Tag <> "" Then
            Me.textbox1.Text = Form16_qbuilder.Tag
        End If


    End Sub
    Private Sub TextBox8_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox8.TextChanged
        Me.Label1.Text = Me.TextBox8.Text
    End Sub
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            TextBox10.Enabled = True
        Else
            TextBox10.Enabled = False
        End If
    End Sub
    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
        Call salvar()
    End Sub
    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub
    Private Sub ExcluirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem1.Click

        If MessageBox.Show(ActiveForm, "Tem certeza que deseja excluir o label " & form1.cbutton.Text & " ?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Starts from the selected tab index; if acha_tabn returns a positive number for
            ' tabp.Text, that number wins, and any exception leaves the index-based folder in
            ' place.
            Dim vcurfolder As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
            Try
                Dim vtabn As Integer
                vtabn = (Trim(acha_tabn(tabp.Text)))
                If vtabn > 0 Then
                    vcurfolder = "Tabpage" & Trim(vtabn)
                End If
            Catch ex As Exception
            End Try
            Dim vfile As String = pastaprojeto & "\" & pasta & "\ini\" & vcurfolder & "\layout.ini"
            ' Removes the whole section for this control from the INI, then asks form1 to drop the
            ' control itself; the .memo file is left where it is.
            INIDeleteSec(vfile, form1.cbutton.Name)
            form1.apaga(form1.cbutton.Name)
            status.Text = "Label excluido."
            form1.indelete = True
        End If
    End Sub
    Private Sub QuerysToolStripMenuItem_Click(sender As Object, e As EventArgs)

        FontDialog1.Font = Me.Label1.Font

        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.textbox1.Font = FontDialog1.Font
            INIWrite(vpath, form1.cbutton.Name, "query_fonte", FontDialog1.Font.ToString(), False)
            INIWrite(vpath, form1.cbutton.Name, "query_estilo", CInt(Me.textbox1.Font.Style), False)
        End If

    End Sub
    Public Sub salvar()
        Dim vfile As String
        Dim shortpath As String
        Dim arquivo As StreamWriter

        status.Text = ""

        ' Validation order matters: valida, then isok, then the width check, so nothing is written
        ' unless all three pass.
        If Not valida(Me.textbox1.Text, 0, 1) Then
            Exit Sub
        End If
        status.Text = ""

        Dim vmsg As String
        vmsg = isok(Me)
        ' isok returns the name of a field that is not numeric, or an empty string when all pass.
        If vmsg <> "" Then
            MessageBox.Show("Conteúdo: " & vmsg & " deve ser numérico!", "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        shortpath = CurrentTabFolder()
        vfile = pastaprojeto & "\" & pasta & "\ini\" & shortpath & "\layout.ini"

        ' The width must be numeric only when CheckBox2 is checked; e.g. "12a" with it checked
        ' sets the status message and returns before any file is touched.
        If Me.CheckBox2.Checked = True Then
            If IsNumeric(TextBox10.Text) = False Then
                status.Text = "Largura deve ser numérico!"
                Exit Sub
            End If
        End If
        Dim vfilez As String

        vfilez = vvpath & "\" & form1.cbutton.Name & ".memo"
        ' False overwrites the memo file; WriteLine adds the trailing CRLF that the load code
        ' strips.
        arquivo = New StreamWriter(vfilez, False)
        arquivo.WriteLine(Me.textbox1.Text)
        arquivo.Close()

        ' Blanking "value" ensures the next load takes the memo file rather than stale INI text.
        INIWrite(vfile, form1.cbutton.Name, "value", "", False)
        INIWrite(vfile, form1.cbutton.Name, "id", TextBox18.Text, False)
        INIWrite(vfile, form1.cbutton.Name, "conexao", TextBox17.Text, False)
        INIWrite(vfile, form1.cbutton.Name, "conexaotipo", Me.ComboBox5.Text, False)

        INIWrite(vfile, form1.cbutton.Name, "width", TextBox10.Text, False)
        INIWrite(vfile, form1.cbutton.Name, "fixa", CheckBox2.Checked, False)
        INIWrite(vfile, form1.cbutton.Name, "right", CheckBox4.Checked, False)

        ' These two colours go to the project-wide settings file (sPath, section projeto), not to
        ' the per-tab layout.
        INIWrite(sPath, projeto, "label_backcolor", form1.cbutton.BackColor.ToArgb(), False)
        INIWrite(sPath, projeto, "label_forecolor", form1.cbutton.ForeColor.ToArgb(), False)

        INIWrite(vfile, form1.cbutton.Name, "text", Me.Label1.Text, False)
        INIWrite(vfile, form1.cbutton.Name, "font", Me.Label1.Font.ToString(), False)
        INIWrite(vfile, form1.cbutton.Name, "forecolor", Me.Label1.ForeColor.Name, False)
        INIWrite(vfile, form1.cbutton.Name, "backcolor", Me.Label1.BackColor.Name, False)
        ' Position comes from the live control, not from this editor, so moves made elsewhere are
        ' saved too.
        INIWrite(vfile, form1.cbutton.Name, "left", form1.cbutton.Left, False)
        INIWrite(vfile, form1.cbutton.Name, "top", form1.cbutton.Top, False)

        INIWrite(vfile, form1.cbutton.Name, "transparencia", Me.ComboBox3.Text, False)

        INIWrite(vfile, form1.cbutton.Name, "estilo", CInt(Me.Label1.Font.Style), False)

        Dim vc As String = ""

        vgauge = form1.cbutton.Name


        vfile = pastaprojeto & "\" & pasta & "\ini\" & shortpath & "\layout.ini"
        ' Overwrites "layout Backup.ini" in the same tab folder with the just-written layout after
        ' each successful save.
        File.Copy(vfile, pastaprojeto & "\" & pasta & "\ini\" & shortpath & "\" & "layout Backup.ini", True)

        ' This exact text is what SalvarESair checks to decide whether to close.
        status.Text = "Layout salvo."

    End Sub
    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' The window closes only when salvar got through its checks and saved.
        Call salvar()
        If status.Text = "Layout salvo." Then Me.Close()
    End Sub
    ''' <summary>
    ''' Colour and font choices change only the Label1 preview; they reach the INI only when salvar
    ''' runs.
    ''' </summary>
    Private Sub CorDasLetrasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CorDasLetrasToolStripMenuItem.Click
        ColorDialog1.Color = Me.Label1.ForeColor

        If ColorDialog1.ShowDialog() Then
            Me.Label1.ForeColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub CorDoFundoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CorDoFundoToolStripMenuItem.Click
        ColorDialog1.Color = Me.Label1.BackColor

        If ColorDialog1.ShowDialog() Then
            Me.Label1.BackColor = ColorDialog1.Color
            varg = ColorDialog1.Color.ToString
        End If
    End Sub
    Private Sub FonteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FonteToolStripMenuItem.Click
        FontDialog1.Font = Me.Label1.Font
        If FontDialog1.ShowDialog() Then
            Me.Label1.Font = FontDialog1.Font
        End If
    End Sub
    ''' <summary>
    ''' Same Tag round-trip with Form16_qbuilder as the Query Builder menu item.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        Form16_qbuilder.Tag = Me.textbox1.Text
        Form16_qbuilder.ShowDialog()

        If Form16_qbuilder.Tag <> "" Then
            Me.textbox1.Text = Form16_qbuilder.Tag
        End If

    End Sub
    Public Sub qfonte()

        ' Query-editor font and colours are project-wide settings from sPath, not per-control; a
        ' Nothing result from FontFromString keeps the current font.
        Dim fonte As Font = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        If fonte IsNot Nothing Then
            Me.textbox1.Font = fonte
        End If

        Dim valor As String
        valor = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        ' Colours are stored as ARGB integers; text that CInt cannot convert, e.g. "abc", throws,
        ' and the exception is swallowed so the textbox keeps its current colour.
        If valor <> "" Then
            Try
                Me.textbox1.BackColor = Color.FromArgb(CInt(valor))
            Catch ex As Exception
            End Try
        End If
        valor = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        If valor <> "" Then
            Try
                Me.textbox1.ForeColor = Color.FromArgb(CInt(valor))
            Catch ex As Exception
            End Try
        End If

    End Sub
End Class
