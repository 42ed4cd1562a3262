' Event handlers of the form that let the user pick an image, fonts and colors, keeping each
' choice on a button, label or picture box for other code to read later. The image handler copies
' the chosen file into a per-project folder under form1.pastaprojeto, named by projeto, and then
' previews it. qfonte reads the query font and its colors from the INI file at form1.sPath, in the
' section for projeto, and applies them to textbox11. Each picker opens its dialog seeded with the
' control's current value and writes back only when the user presses OK.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Newtonsoft.Json
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System.IO
Imports DevExpress.XtraReports
Imports SharpConnectivity

Partial Public Class Form5_abas
    Inherits System.Windows.Forms.Form

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Try
            ' The patterns go into FileName, not Filter, so they only prefill the file name box
            ' and do not restrict which files can be chosen.
            Open1.FileName = "*.bmp; *.jpg; *.png; *.ico"
            If Open1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Label9.Text = Open1.SafeFileName

            ' A copy is attempted only when the chosen name is not blank and the source file
            ' exists.
            Dim valido As Boolean = Trim(Label9.Text) <> "" And File.Exists(Open1.FileName)
            Dim pasta = form1.pastaprojeto + "" + "\TXTs\" + projeto + "\" + Label9.Text

            ' A file of the same name already in the project folder is kept, even though File.Copy
            ' is told to overwrite. A failed copy only shows a message, and the preview still
            ' loads.
            If valido And File.Exists(pasta) = False Then
                Try

                    File.Copy(Open1.FileName, form1.pastaprojeto + "" + "\TXTs\" + projeto + "\" + Label9.Text, True)
                Catch ex As Exception
                    MessageBox.Show(Form.ActiveForm, "Nao foi possivel copiar a imagem, copie manualmente para a pasta raiz do projeto: " + ex.Message)
                End Try
            End If

            ' The preview loads from the original location, not from the copy in the project
            ' folder.
            PictureBox2.Load(Open1.FileName)
            PictureBox2.Visible = True
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This clears only the name and the preview. A file already copied into the project folder
    ''' stays there.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Label9.Text = ""
        PictureBox2.Image = Nothing
    End Sub
    Public Sub qfonte()
        ' If no font is read back (Nothing), textbox11 keeps its current font.
        Dim sf = form1.FontFromString(INI.INIRead(form1.sPath, projeto, "query_fonte", "", False, False))
        If sf IsNot Nothing Then
            textbox11.Font = sf
        End If
        Dim s = INI.INIRead(form1.sPath, projeto, "query_fonte_fundo", "", False, False)
        ' Colors are stored as signed ARGB integers, so "-16777216" (0xFF000000) gives opaque
        ' black. A value that fails to parse is ignored, and the current color stays.
        If s <> "" Then
            Try
                textbox11.BackColor = Color.FromArgb(CInt(s))
            Catch ex As Exception

            End Try
        End If

        s = INI.INIRead(form1.sPath, projeto, "query_fonte_letras", "", False, False)
        If s <> "" Then
            Try
                textbox11.ForeColor = Color.FromArgb(CInt(s))
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Seeding the dialog with the button's font means that Cancel leaves the choice unchanged. The
    ''' button's Font is where the choice is kept.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Dim fonte As FontDialog = New FontDialog
        fonte.Font = Button8.Font

        If fonte.ShowDialog = Windows.Forms.DialogResult.OK Then

            Button8.Font = fonte.Font
        End If
    End Sub
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        Dim fonte As FontDialog = New FontDialog
        fonte.Font = Button11.Font

        If fonte.ShowDialog = Windows.Forms.DialogResult.OK Then

            Button11.Font = fonte.Font
        End If
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        Try
            ColorDialog1.Color = Button13.ForeColor
        Catch ex As Exception
            ' This runs only if reading ForeColor throws. The color name comes from form1.pconfig
            ' under the ComboBox1 text plus "_headerforecolor", and defaults to "black".
            ColorDialog1.Color = Color.FromName(INI.INIRead(form1.pconfig, projeto, Trim(ComboBox1.Text) + "_headerforecolor", "black", False, False))
        End Try

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button13.ForeColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        Try
            ColorDialog1.Color = Button12.BackColor
        Catch ex As Exception
            ' Unlike the other header keys, this one has no ComboBox1 prefix.
            ColorDialog1.Color = Color.FromName(INI.INIRead(form1.pconfig, projeto, "headerbackcolorativa", "", False, False))
        End Try

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button12.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            ColorDialog1.Color = Button1.BackColor
        Catch ex As Exception
            ColorDialog1.Color = Color.FromName(INI.INIRead(form1.pconfig, projeto, Trim(ComboBox1.Text) + "_headerbackcolor", "", False, False))
        End Try

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button1.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' There is no fallback here. If reading the color throws, the dialog opens with whatever color
    ''' it last held.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Try
            ColorDialog1.Color = Button4.BackColor
        Catch ex As Exception

        End Try

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Button4.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        Dim fonte As FontDialog = New FontDialog
        fonte.Font = Button14.Font

        If fonte.ShowDialog = Windows.Forms.DialogResult.OK Then

            Button14.Font = fonte.Font
        End If
    End Sub
End Class
