''' <summary>
''' Edits one image element on a tab page and previews it. The element's picture path, size, stretch
''' flag, program and parameters live in a section of the tab's layout.ini named after iClabell. A
''' grid of signal ranges is kept in a separate vgauge "_sinal.ini" file, and each range can pick a
''' different picture. On load, testa_imagem fills the fields and picks the picture, and then the
''' grid is rebuilt from the signal file. salvar writes the fields and the grid back, then calls
''' testa_imagem again so the preview follows the saved values.
''' </summary>
Public Class Form_imagem
    ''' <summary>
    ''' testa_imagem runs before the grid's columns exist. The grid is then cleared and given four
    ''' columns in the same order as the four fields of each signal-file line.
    ''' </summary>
    Private Sub Form_imagem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = iClabell.Name
        Me.Text = "Imagem"

        Me.Icon = form1.Icon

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


        ' The tab folder defaults to "Tabpage" plus the selected index plus one, so index 0 gives
        ' "Tabpage1". If acha_tabn returns a positive number for tabp's text, that number is used
        ' instead; an exception or a result of zero or less keeps the default.
        Dim tabn As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

        Dim indicep As Integer

        Try
            indicep = Trim(form1.acha_tabn(tabp.Text))
            If indicep > 0 Then
                tabn = "Tabpage" & Trim(indicep)
            End If
        Catch ex As Exception

        End Try


        ' This read starts from the startup folder, while testa_imagem reads the same-named file
        ' under pastaprojeto.
        Dim vpath As String = Application.StartupPath & "\" & pasta & "\ini\" & tabn & "\" & vgauge & "_sinal.ini"
        If System.IO.File.Exists(vpath) = True Then


            Dim objReader As New System.IO.StreamReader(vpath)
            Try
                ' Each line is split on ";". A line with fewer than four fields throws on indexing
                ' and is skipped by the inner Catch. The first three fields are trimmed and the
                ' fourth, the image path, is kept as written.
                Do While objReader.Peek <> -1
                    Dim linha As String = objReader.ReadLine
                    Dim vdado() As String = Split(linha, ";")
                    Try
                        Dim row2 As String() = New String() {Trim(vdado(0)), Trim(vdado(1)), Trim(vdado(2)), vdado(3)}
                        gridview2.Rows.Add(row2)
                    Catch ex As Exception

                    End Try

                Loop
            Catch Ex As Exception
            Finally
                ' Finally closes the reader even when reading throws partway.
                objReader.Close()
            End Try
        End If


    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Fills the text boxes and checkbox from the element's layout section, then picks the picture.
    ''' The first signal row whose range holds the current query result wins; otherwise the saved
    ''' "value" is used.
    ''' </summary>
    Public Sub testa_imagem()
        Dim tabn As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Dim indicep As Integer

        Try
            indicep = Trim(form1.acha_tabn(tabp.Text))
            If indicep > 0 Then
                tabn = "Tabpage" & Trim(indicep)
            End If
        Catch ex As Exception

        End Try


        Dim vpath As String = Application.StartupPath & "\" & pasta & "\ini\" & tabn & "\layout.ini"
        TextBox3.Text = INI.INIRead(vpath, iClabell.Name, "width", "", False, False)
        TextBox1.Text = INI.INIRead(vpath, iClabell.Name, "programas", "", False, False)
        TextBox2.Text = INI.INIRead(vpath, iClabell.Name, "parametros", "", False, False)

        TextBox5.Text = INI.INIRead(vpath, iClabell.Name, "height", "", False, False)
        ' A missing key yields "False", and the text converts implicitly to Boolean.
        CheckBox2.Checked = INI.INIRead(vpath, iClabell.Name, "esticar", "False", False, False)

        Dim vgraf As String = ""

        Try
            Dim pathsinal As String = pastaprojeto & "\" & pasta & "\ini\" & tabn & "\" & vgauge & "_sinal.ini"

            If System.IO.File.Exists(pathsinal) = True Then


                Using objReader As New System.IO.StreamReader(pathsinal)

                Do While objReader.Peek <> -1
                    Dim linha As String = objReader.ReadLine
                    Dim vdado() As String = Split(linha, ";")

                    ' The first field goes through repc and repq and runs as a scalar query. Its
                    ' result is compared with fields 1 and 2 evaluated by executaini, inclusive at
                    ' both ends. With a result of 7 and bounds 5 and 10, this row's image is taken
                    ' and the loop stops.
                    If Trim(vdado(0)) <> "" Then
                        Dim consul As Double = form1.ExecutaSQLScalar(form1.repq(form1.repc(vdado(0), "")), form1.xstring(""), "", "", Nothing)

                        ' While the vgauge "sinalp" key in Module1.vpath reads "True", no row can
                        ' match and the saved value is used. A short line throws here, and the
                        ' outer Catch leaves vgraf empty.
                        If Trim(INI.INIRead(Module1.vpath, vgauge, "sinalp", "", False, False)) <> "True" Then
                            If (consul >= form1.executaini(form1.repc(vdado(1), ""))) And (consul <= form1.executaini(form1.repc(vdado(2), ""))) Then
                                vgraf = vdado(3)
                                Exit Do
                            End If
                        End If


                    End If
                Loop

                End Using

            End If

        Catch Ex As Exception
        Finally

        End Try
        ' A blank match falls back to the section's "value" key.
        Dim vload As String = vgraf
        If Trim(vgraf) = "" Then
            vload = INI.INIRead(vpath, iClabell.Name, "value", "", False, False)
        End If
        ' The picture is shown only when the path is non-blank and the file exists. When checked,
        ' the picture is drawn at its own size (Normal); when unchecked, it is scaled to fit with
        ' its proportions kept (Zoom).
        If Trim(vload) <> "" And System.IO.File.Exists(vload) Then
            If CheckBox2.Checked = True Then
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            Else
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

            End If
            PictureBox1.Load(vload)
            Label2.Text = vload
            ' Width and height text converts implicitly to Integer; empty or non-numeric text
            ' keeps the box's size.
            If IsNumeric(TextBox3.Text) Then PictureBox1.Width = TextBox3.Text
            If IsNumeric(TextBox5.Text) Then PictureBox1.Height = TextBox5.Text
        Else

            ' The placeholder is loaded by a relative name. Label2 is then cleared so that salvar
            ' writes an empty "value" rather than the placeholder's name.
            vload = "imagem_nao_encontrada.jpg"
            PictureBox1.Load(vload)
            Label2.Text = vload
            Label2.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Browses for a picture, copies it into the startup folder and previews it. Only the bare file
    ''' name goes into Label2, and salvar later stores that name as "value".
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog() <> DialogResult.OK Then Return

            Dim anterior As String = Label2.Text
            Label2.Text = Open1.SafeFileName
            If Trim(Label2.Text) <> "" And System.IO.File.Exists(Open1.FileName) Then
                Try
                    ' The picked file is copied into the startup folder under that name, replacing
                    ' any file already there. If the copy fails and no file of that name is there,
                    ' the previous name is kept.
                    System.IO.File.Copy(Open1.FileName, Application.StartupPath & "\" & Label2.Text, True)
                Catch Ex As Exception
                    If System.IO.File.Exists(Application.StartupPath & "\" & Label2.Text) = False Then
                        Label2.Text = anterior
                        MessageBox.Show(ActiveForm, Ex.Message)
                        Return
                    End If
                End Try


                If CheckBox2.Checked = True Then
                    PictureBox1.SizeMode = PictureBoxSizeMode.Normal

                Else
                    PictureBox1.SizeMode = PictureBoxSizeMode.Zoom


                End If
                ' The preview loads from the picked full path, not from the copy.
                PictureBox1.Load(Open1.FileName)
                PictureBox1.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the element to the relative name "logonovo.bmp" without checking that the file
    ''' exists.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        Label2.Text = "logonovo.bmp"
        PictureBox1.Load("logonovo.bmp")
    End Sub

    ''' <summary>
    ''' Uses the same checkbox-to-SizeMode mapping as testa_imagem and Button2, so the preview
    ''' changes at once.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            PictureBox1.SizeMode = PictureBoxSizeMode.Normal

        Else
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom


        End If
    End Sub

    ''' <summary>
    ''' Only the path column reacts. The full picked path goes into the cell as is, with no copy,
    ''' and salvar writes it as the row's fourth field.
    ''' </summary>
    Private Sub gridview2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridview2.CellClick
        If e.ColumnIndex = 3 Then
            Try
                Open1.FileName = "*.bmp; *.jpg; *.png"
                If Open1.ShowDialog = DialogResult.OK Then


                    gridview2.CurrentCell.Value = Open1.FileName
                    If Trim(Open1.FileName) <> "" And System.IO.File.Exists(Open1.FileName) Then
                    End If


                End If
            Catch ex As Exception
                MessageBox.Show(ActiveForm, ex.Message)
            End Try
        End If
    End Sub

    Private Sub SalvarETestarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarETestarToolStripMenuItem.Click
        salvar()
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub ExcluirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem1.Click
        ' Removes the element's whole section from layout.ini and its control from tabp. The
        ' signal file is left in place.
        If MessageBox.Show(ActiveForm, "Tem certeza que deseja excluir a imagem " & iClabell.Text & " ?", projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim tabn As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
            Dim indicep As Integer

            Try
                indicep = Trim(form1.acha_tabn(tabp.Text))
                If indicep > 0 Then
                    tabn = "Tabpage" & Trim(indicep)
                End If
            Catch ex As Exception

            End Try
            INI.INIDeleteSec(Application.StartupPath & "\" & pasta & "\ini\" & tabn & "\layout.ini", iClabell.Name)
            tabp.Controls.Remove(iClabell)
            MessageBox.Show(ActiveForm, "Imagem excluida.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes every field to the element's layout section, rewrites the signal file from the grid
    ''' and re-runs testa_imagem. status is cleared first and set only after both writes finish, so
    ''' an exception leaves it empty.
    ''' </summary>
    Public Sub salvar()
        status.Text = ""
        Dim tabn As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Dim indicep As Integer

        Try
            indicep = Trim(form1.acha_tabn(tabp.Text))
            If indicep > 0 Then
                tabn = "Tabpage" & Trim(indicep)
            End If
        Catch ex As Exception

        End Try

        Dim vpath As String = Application.StartupPath & "\" & pasta & "\ini\" & tabn & "\layout.ini"

        INI.INIWrite(vpath, iClabell.Name, "value", Label2.Text, False)
        INI.INIWrite(vpath, iClabell.Name, "width", TextBox3.Text, False)
        INI.INIWrite(vpath, iClabell.Name, "programas", TextBox1.Text, False)
        INI.INIWrite(vpath, iClabell.Name, "parametros", TextBox2.Text, False)
        INI.INIWrite(vpath, iClabell.Name, "height", TextBox5.Text, False)
        INI.INIWrite(vpath, iClabell.Name, "esticar", CheckBox2.Checked, False)

        ' Commits a cell edit still in progress, so the typed value is in Row.Cells before the
        ' loop reads it.
        gridview2.EndEdit()
        Dim vpass As String = Application.StartupPath & "\" & pasta & "\ini\" & tabn & "\" & vgauge & "_sinal.ini"
        ' A StreamWriter opened on a path alone replaces the file. Rows are written in grid order,
        ' which decides the first matching range in testa_imagem.
        Dim objWriter As New System.IO.StreamWriter(vpass)
        Dim linha2 As String = ""
        For Each Row As DataGridViewRow In gridview2.Rows
            linha2 = ""

            For i As Integer = 0 To gridview2.ColumnCount - 1
                ' A separator goes before every field after the first. Cells "", "1", "5", "a.png"
                ' give ";1;5;a.png", which keeps its four fields.
                If i > 0 Then
                    linha2 = linha2 & ";"
                End If
                linha2 = linha2 & Row.Cells(i).Value
            Next

            ' The grid's empty new-entry row yields separators only and is not written.
            If Trim(Replace(linha2, ";", "")) <> "" Then
                objWriter.WriteLine(linha2)
            End If
        Next
        objWriter.Close()

        status.Text = "Layout salvo."
        ' Reloading picks the picture again from what was just written.
        testa_imagem()
    End Sub


End Class
