''' <summary>
''' Edits one panel's settings in the project's config INI, using Label3.Text as the section name,
''' so that label must be set before the form loads. Loading fills the controls from that section's
''' keys and from a per-panel tooltip memo, and builds the group list from the groups of the other
''' panel sections. Saving writes the same keys and the memo back, then closes the form. Deleting
''' removes the section. The image button copies a picture into the images folder, and only its file
''' name is stored.
''' </summary>
Public Class Form3_panels

    Public varg As String

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Icon = Form1.Icon

        ' Both lists are cleared first so that loading the form again does not duplicate items.
        textbox6.Items.Clear()
        ComboBox1.Items.Clear()

        ' When asistema is "d", only Dashboard is offered. When it is "b", only Cubo is offered,
        ' and when it is blank both are offered. Any other value leaves the list empty.
        If asistema = "d" Or Trim(asistema) = "" Then
            ComboBox1.Items.Add("Dashboard")
        End If
        If asistema = "b" Or Trim(asistema) = "" Then
            ComboBox1.Items.Add("Cubo")
        End If

        ' Save and delete build this same path, so all three handlers act on one file.
        Dim config As String = Form1.pastaprojeto & "\configs\" & projeto & "_config.ini"

        ' The key holds only a file name. The picture is shown only if the name is not blank and
        ' the file exists under images.
        Dim cimg As String = INI.INIRead(config, Label3.Text, "image", "")
        If Not Trim(cimg) = "" And System.IO.File.Exists(Application.StartupPath & "\images\" & cimg) Then
            PictureBox1.Load(Application.StartupPath & "\images\" & cimg)
        End If

        ' The name is kept even when the file is missing, so saving writes it back unchanged.
        Label1.Text = cimg
        TextBox1.Text = INI.INIRead(config, Label3.Text, "titulo", "")
        TextBox2.Text = INI.INIRead(config, Label3.Text, "modulo", "")

        Dim file As String = Application.StartupPath & "\txts\" & projeto & "\" & Label3.Text & "_tooltip.memo"

        Dim Reader As IO.StreamReader
        descritivo.Text = ""
        If System.IO.File.Exists(file) Then
            Reader = New IO.StreamReader(file)
            ' Lines are joined with line breaks, so the text reads back as it was written.
            Dim lines As New List(Of String)
            Do While Reader.Peek <> -1
                lines.Add(Reader.ReadLine)
            Loop
            descritivo.Text = String.Join(vbCrLf, lines.ToArray())
            Reader.Close()
        End If

        TextBox4.Text = INI.INIRead(config, Label3.Text, "empresaweb", "")
        TextBox5.Text = INI.INIRead(config, Label3.Text, "loginweb", "")
        textbox6.Text = INI.INIRead(config, Label3.Text, "grupo", "")
        TextBox3.Text = INI.INIRead(config, Label3.Text, "param", "")
        TextBox7.Text = INI.INIRead(config, Label3.Text, "pastaprojeto", "")
        ' This sets the text directly, so a stored product not among the offered items still
        ' shows.
        ComboBox1.Text = INI.INIRead(config, Label3.Text, "produto", "")

        ' Form1's igrupo list is cleared here, and the loop below fills only this form's textbox6.
        Form1.igrupo.Items.Clear()
        Dim ig As Integer

        ' Sections panel0 through panel200 are scanned, with Trim turning the number into its
        ' text. A section counts only when its modulo is not blank, and a blank grupo is skipped.
        For ig = 0 To 200
            Dim modulo As String =
            INI.INIRead(config, "panel" & Trim(ig), "modulo", "")
            If Trim(modulo) <> "" Then
                Dim grupo As String =
                INI.INIRead(config, "panel" & Trim(ig), "grupo", "")
                If Trim(grupo) <> "" Then
                    Dim cadd As Boolean = True
                    ' Each group is added once. For example, if panel1 and panel3 both have grupo
                    ' "Vendas", one item results.
                    For ii = 0 To textbox6.Items.Count - 1
                        If textbox6.Items(ii) = grupo Then
                            cadd = False
                            Exit For
                        End If
                    Next
                    If cadd Then
                        textbox6.Items.Add(grupo)
                    End If
                End If
            End If
        Next

        ' When free is set, the delete option is hidden.
        If free Then
            ExcluirToolStripMenuItem.Visible = False
        End If

    End Sub


    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        ' This sets the initial name text of the dialog, not its file filter.
        Open1.FileName = "*.bmp; *.jpg; *.png"

        If Not Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Try
            ' Overwrites a file of the same name.
            ' A file picked in the images folder itself needs no copy (a file copied onto itself fails);
            ' \ and / compare alike for Mono.
            If LCase(IO.Path.GetFullPath(Open1.FileName).Replace("\", "/")) <> LCase(IO.Path.GetFullPath(Application.StartupPath & "\images\" & Open1.SafeFileName).Replace("\", "/")) Then
                IO.File.Copy(Open1.FileName, Application.StartupPath & "\images\" & Open1.SafeFileName, True)
            End If
        Catch ex As Exception
            MsgBox("Erro ao copiar imagem: " & ex.Message)
            Exit Sub
        End Try

        ' Only the short name is kept, and on load it is resolved against the images folder.
        Label1.Text = Open1.SafeFileName

        ' The preview reads from the picked location, not from the copy.
        PictureBox1.Load(Open1.FileName)

    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click

        ' A product must be chosen before anything is written.
        If Trim(ComboBox1.Text) = "" Then
            MsgBox("Campo: Sistema, requerido!")
            Exit Sub
        End If

        Try

            Dim config As String = Form1.pastaprojeto & "\configs\" & projeto & "_config.ini"

            INI.INIWrite(config, Label3.Text, "image", Label1.Text, False)

            INI.INIWrite(config, Label3.Text, "titulo", TextBox1.Text, False)
            INI.INIWrite(config, Label3.Text, "modulo", TextBox2.Text, False)

            If Not IO.Directory.Exists(Application.StartupPath & "\txts\" & projeto) Then
                IO.Directory.CreateDirectory(Application.StartupPath & "\txts\" & projeto)
            End If
            ' A blank description writes no memo, so an existing memo file is left as it was.
            If Trim(descritivo.Text) <> "" Then
                Dim tooltip As String = Application.StartupPath & "\txts\" & projeto & "\" & Label3.Text & "_tooltip.memo"
                Dim WRITER As New IO.StreamWriter(tooltip, False)
                ' WriteLine adds a final line break. On load, reading line by line drops it again,
                ' so the text comes back as written.
                WRITER.WriteLine(descritivo.Text)
                WRITER.Close()
            End If

            INI.INIWrite(config, Label3.Text, "empresaweb", TextBox4.Text, False)
            INI.INIWrite(config, Label3.Text, "loginweb", TextBox5.Text, False)
            INI.INIWrite(config, Label3.Text, "grupo", textbox6.Text, False)
            INI.INIWrite(config, Label3.Text, "param", TextBox3.Text, False)
            INI.INIWrite(config, Label3.Text, "pastaprojeto", TextBox7.Text, False)
            INI.INIWrite(config, Label3.Text, "produto", ComboBox1.Text, False)

            MsgBox("Layout salvo.")

            ' The form closes only when every write succeeds. After an error it stays open, and
            ' any keys written before the failure remain in the file.
            Me.Close()

        Catch ex As Exception
            MsgBox("Erro ao salvar: " & ex.Message)
        End Try

    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click

        If MsgBox("Tem certeza que deseja excluir o panel " & Label3.Text & " ?", vbYesNo) <> vbYes Then
            Exit Sub
        End If

        Dim config As String = Form1.pastaprojeto & "\configs\" & projeto & "_config.ini"

        ' Only INI entries are removed. The image and the tooltip memo file stay on disk.
        INI.INIDeleteSec(config, Label3.Text)
        INI.INIDelete(config, Label3.Text, "modulo")

        MsgBox("Panel excluido.", vbInformation)

        Me.Close()

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The selected item is matched by its text, since which items exist depends on asistema.
        If CStr(ComboBox1.SelectedItem) = "Dashboard" Then
            Label11.Text = "Todos principais componentes como: " & vbCr &
                "- Dashboard (gráficos, cartões, grades, indicadores, etc);" & vbCr &
                "- BI Online (tabela dinâmica online);" & vbCr &
                "- Mapa de Vias;" & vbCr &
                "- Linha do Tempo;" & vbCr &
                "- e Relatório."
        ElseIf CStr(ComboBox1.SelectedItem) = "Cubo" Then
            Label11.Text = "Projeto do tipo Cubo, com dados de acesso Offline, para grande volumes." & vbCr &
                " (visualização semelhante uma tabela dinâmica - uso windows)."
        End If
    End Sub

End Class
