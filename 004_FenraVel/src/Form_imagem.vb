' Edits one image control on a tab page of the main form, held in iClabell, and the rules that
' swap its picture. Load fills the editor fields and preview through testa_imagem, then fills a
' grid from the tab's vgauge "_sinal.ini" file. Each line of that file holds a condition, two
' limits and an image name, separated by ";". salvar writes the fields to the control's section of
' the tab's layout.ini and rewrites the sinal file from the grid. It then calls testa_imagem again
' so the preview shows what was saved. Each method that touches these files first works out the
' tab folder name the same way, so all of them use the same files.
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing
Imports DevExpress.XtraEditors

Public Class Form_imagem

    ''' <summary>
    ''' testa_imagem runs before the grid is built, which is safe because it reads the sinal file
    ''' directly rather than the grid.
    ''' </summary>
    Private Sub Form_imagem_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Label1.Text = iClabell.Name
        Me.Text = "Imagem"
        Me.Icon = nform.Icon

        testa_imagem()

        gridview2.AutoGenerateColumns = False
        gridview2.Columns.Clear()
        gridview2.Rows.Clear()
        gridview2.Columns.Clear()

        gridview2.Columns.Add("campo", "Nome Componente")
        gridview2.Columns.Add("valor1", "Valor 1")
        gridview2.Columns.Add("valor2", "Valor 2")

        gridview2.Columns(0).Width = 150

        gridview2.Columns.Add("imagem", "Path imagem")
        gridview2.Columns(3).Width = 500

        ' The tab folder defaults to "Tabpage" plus the selected page index plus one, so index 0
        ' gives "Tabpage1". A positive result from acha_tabn on the page text replaces that
        ' number. A zero or negative result, or a value that fails to convert to Integer (caught
        ' and ignored), keeps the default.
        Dim xaba As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim n As Integer = Trim(acha_tabn(tabp.Text))
            If n > 0 Then
                xaba = "Tabpage" & Trim(n)
            End If
        Catch ex As Exception

        End Try

        Dim tic As String = pastaprojeto & "\" & pasta & "\ini\" & xaba & "\" & vgauge & "_sinal.ini"

        If File.Exists(tic) = True Then
            Dim objReader As New StreamReader(tic)
            Try
                Do While objReader.Peek() <> -1
                    ' A line with fewer than four fields throws on the index and only that line is
                    ' skipped. The first three fields are trimmed, but the image path is kept
                    ' exactly as written.
                    Dim vdado As String() = Split(objReader.ReadLine(), ";")
                    Try
                        Dim linhas As String() = New String() {Trim(vdado(0)), Trim(vdado(1)), Trim(vdado(2)), vdado(3)}
                        gridview2.Rows.Add(linhas)
                    Catch ex As Exception
                    End Try
                Loop
            Catch ex As Exception
            Finally
                ' Finally closes the file even when reading fails part way.
                objReader.Close()
            End Try
        End If

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Resolves which image the control shows and loads the preview, using the same tab folder
    ''' resolution as Load.
    ''' </summary>
    Sub testa_imagem()


        Dim xaba As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim n As Integer = Trim(acha_tabn(tabp.Text))
            If n > 0 Then
                xaba = "Tabpage" & Trim(n)
            End If
        Catch ex As Exception

        End Try
        Dim tic As String = pastaprojeto & "\" & pasta & "\ini\" & xaba & "\layout.ini"
        ' Each key is read from the section named after the control. Missing keys fall back to
        ' "False" for the check boxes and to empty text for the text fields.
        CheckBox1.Checked = INI.INIRead(tic, iClabell.Name, "arelatorio", "False", False, False)

        TextBox3.Text = INI.INIRead(tic, iClabell.Name, "width", "", False, False)
        TextBox1.Text = INI.INIRead(tic, iClabell.Name, "programas", "", False, False)
        TextBox2.Text = INI.INIRead(tic, iClabell.Name, "parametros", "", False, False)
        TextBox5.Text = INI.INIRead(tic, iClabell.Name, "height", "", False, False)
        CheckBox2.Checked = INI.INIRead(tic, iClabell.Name, "esticar", "False", False, False)
        '
        Dim tcondicional As String = ""
        ' One Try covers the whole scan. An exception on any line ends it with no image chosen, so
        ' the layout "value" is used instead.
        Try
            Dim rmed As String = pastaprojeto & "\" & pasta & "\ini\" & xaba & "\" & vgauge & "_sinal.ini"
            If File.Exists(rmed) = True Then
                Using objReader As New StreamReader(rmed)
                ' Lines are tested in file order and the first match wins. A line with a blank
                ' condition is passed over.
                Do While objReader.Peek() <> -1
                    Dim vdado As String() = Split(objReader.ReadLine(), ";")
                    If Trim(vdado(0)) <> "" Then
                        'CONDICIONAL
                        Dim ldocondicional As New TextBox
                        ' The condition goes through nform.repc, then repq, and ExecutaSQLScalar
                        ' turns the result into a Double.
                        ldocondicional.Text = nform.repq(nform.repc(vdado(0), "", Nothing, Nothing))
                        Dim ldocalculo As Double = nform.ExecutaSQLScalar(ldocondicional, xstring(""), "", "", Nothing, "")
                        ' When the gauge's "sinalp" key in vpath is "True", no line can match, so
                        ' the layout "value" decides the image.
                        If Trim(INI.INIRead(vpath, vgauge, "sinalp", "", False, False)) <> "True" Then
                            Dim tlimit1 As New TextBox
                            tlimit1.Text = nform.repq(nform.repc(vdado(1), "", Nothing, Nothing))
                            Dim tlimit2 As New TextBox
                            tlimit2.Text = nform.repq(nform.repc(vdado(2), "", Nothing, Nothing))
                            ' Both limits are inclusive. Example: for the line
                            ' "cond;10;20;alto.png", a condition of 15 passes 10<=15<=20, so
                            ' alto.png is chosen and the loop stops. A result of 25 moves on to
                            ' the next line.
                            If ldocalculo >= nform.executaini(tlimit1) And ldocalculo <= nform.executaini(tlimit2) Then
                                tcondicional = vdado(3)
                                Exit Do
                            End If
                        End If
                    End If
                Loop
                objReader.Close()
                End Using
            End If

        Catch ex As Exception

        End Try

        Dim tvalor As String = tcondicional
        If Trim(tcondicional) = "" Then
            tvalor = INI.INIRead(tic, iClabell.Name, "value", "", False, False)
        End If
        ' Path.Combine returns tvalor unchanged when it is rooted, so full paths picked in the
        ' grid load as they are. Bare names are looked up under .\imagens, relative to the working
        ' directory.
        If Trim(tvalor) <> "" And File.Exists(Path.Combine(".\imagens", tvalor)) = True Then
            If CheckBox2.Checked Then
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            Else
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            End If
            PictureBox1.Load(Path.Combine(".\imagens", tvalor))
            Label2.Text = tvalor
            ' Width and height are applied only when numeric. Otherwise the picture box keeps its
            ' current size.
            If IsNumeric(TextBox3.Text) Then PictureBox1.Width = TextBox3.Text
            If IsNumeric(TextBox5.Text) Then PictureBox1.Height = TextBox5.Text

        Else
            ' The placeholder is looked for in .\imagens first, then in the working directory. If
            ' neither exists, Label2 is emptied, and a later salvar stores an empty value.
            tvalor = ".\imagens\imagem_nao_encontrada.jpg"
            If File.Exists(".\imagens\imagem_nao_encontrada.jpg") = True Then
                PictureBox1.Load(tvalor)
                Label2.Text = tvalor
                Return
            End If
            tvalor = "imagem_nao_encontrada.jpg"
            If File.Exists("imagem_nao_encontrada.jpg") = True Then
                PictureBox1.Load(tvalor)
                Label2.Text = tvalor
                Return
            End If
            Label2.Text = ""
        End If


    End Sub

    ''' <summary>
    ''' Copies the picked image into .\imagens under its bare file name. Label2 keeps that name,
    ''' which salvar stores as "value" and testa_imagem later finds under .\imagens.
    ''' </summary>
    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Try
            ' The pattern becomes the dialog's starting file name.
            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
            Dim anterior As String = Label2.Text
            Label2.Text = Open1.SafeFileName
            If Trim(Label2.Text) <> "" And File.Exists(Open1.FileName) = True Then
                Try
                    ' Overwrites an image of the same name. If the copy fails and no image of that
                    ' name is there, the previous name is kept.
                    File.Copy(Open1.FileName, ".\imagens\" & Label2.Text, True)
                Catch ex As Exception
                    If File.Exists(".\imagens\" & Label2.Text) = False Then
                        Label2.Text = anterior
                        MessageBox.Show(ActiveForm, ex.Message)
                        Return
                    End If
                End Try
                If CheckBox2.Checked Then
                    PictureBox1.SizeMode = PictureBoxSizeMode.Normal
                Else
                    PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                End If
                ' The preview loads from the original chosen path, not from the copy.
                PictureBox1.Load(Open1.FileName)
                PictureBox1.Visible = True
            End If
        Catch exS As System.Exception
            MessageBox.Show(ActiveForm, exS.Message)
        End Try
    End Sub

    Private Sub Button3_Click_1(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Loaded from the working directory, not from .\imagens.
        Label2.Text = "logonovo.bmp"
        PictureBox1.Load("logonovo.bmp")
    End Sub

    ''' <summary>
    ''' Uses the same check box to size mode mapping as testa_imagem, so the preview changes as soon
    ''' as the box is toggled.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged_1(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            PictureBox1.SizeMode = PictureBoxSizeMode.Normal
        Else
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
        End If

    End Sub

    Private Sub gridview2_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridview2.CellClick
        ' Only the image path column opens a dialog. The full path is stored in the cell and
        ' nothing is copied into .\imagens.
        If e.ColumnIndex = 3 Then
            Try
                Open1.FileName = "*.bmp; *.jpg; *.png"
                If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    gridview2.CurrentCell.Value = Open1.FileName
                End If
            Catch exS As System.Exception
                MessageBox.Show(ActiveForm, exS.Message)
            End Try
        End If
    End Sub

    Private Sub SalvarETestarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalvarETestarToolStripMenuItem.Click
        salvar()
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub ExcluirToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ExcluirToolStripMenuItem1.Click
        If MessageBox.Show(ActiveForm, "Tem certeza que deseja excluir a imagem " & iClabell.Text & " ?", projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim xaba As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)


            Try
                Dim n As Integer = Trim(acha_tabn(tabp.Text))
                If n > 0 Then
                    xaba = "Tabpage" & Trim(n)
                End If
            Catch ex As Exception

            End Try


            ' Deleting the section removes every layout key of this control. The sinal file stays
            ' on disk. The control is then removed from the page.
            INI.INIDeleteSec(pastaprojeto & "\" & pasta & "\ini\" & xaba & "\layout.ini", iClabell.Name)
            tabp.Controls.Remove(iClabell)
            MessageBox.Show(ActiveForm, "Imagem excluida.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the fields and the grid, then refreshes the preview from what was just written.
    ''' </summary>
    Sub salvar()
        status.Text = ""

        Dim xaba As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim n As Integer = Trim(acha_tabn(tabp.Text))
            If n > 0 Then
                xaba = "Tabpage" & Trim(n)
            End If
        Catch ex As Exception

        End Try

        Dim tic As String = pastaprojeto & "\" & pasta & "\ini\" & xaba & "\layout.ini"
        ' Check box values are converted to the text "True" or "False", which matches the defaults
        ' testa_imagem reads back.
        INI.INIWrite(tic, iClabell.Name, "value", Label2.Text, False)
        INI.INIWrite(tic, iClabell.Name, "arelatorio", CheckBox1.Checked, False)
        INI.INIWrite(tic, iClabell.Name, "width", TextBox3.Text, False)
        INI.INIWrite(tic, iClabell.Name, "programas", TextBox1.Text, False)
        INI.INIWrite(tic, iClabell.Name, "parametros", TextBox2.Text, False)
        INI.INIWrite(tic, iClabell.Name, "height", TextBox5.Text, False)
        INI.INIWrite(tic, iClabell.Name, "esticar", CheckBox2.Checked, False)

        ' Commits a cell that is still being edited so its value goes into the file.
        gridview2.EndEdit()

        Dim arquivo As String = pastaprojeto & "\" & pasta & "\ini\" & xaba & "\" & vgauge & "_sinal.ini"
        ' A StreamWriter opened on a path overwrites the file, so the grid replaces every earlier
        ' line and rows removed from the grid are dropped.
        Dim objWriter As New StreamWriter(arquivo)
        Dim linha2 As String = ""
        For Each row As DataGridViewRow In gridview2.Rows
            linha2 = ""
            For x = 0 To gridview2.ColumnCount - 1
                ' A separator goes before every field after the first, so blank cells keep their
                ' place in the saved line.
                If x > 0 Then
                    linha2 = linha2 & ";"
                End If
                ' A cell whose value is Nothing adds empty text.
                linha2 = linha2 & row.Cells(x).Value
            Next
            ' The grid's empty new-entry row builds a line of separators only and is not written.
            If Trim(Replace(linha2, ";", "")) <> "" Then
                objWriter.WriteLine(linha2)
            End If
        Next
        objWriter.Close()

        status.Text = "Layout salvo."

        ' Reloads the preview from the files just written, so the saved rules are checked at once.
        testa_imagem()
    End Sub

End Class
