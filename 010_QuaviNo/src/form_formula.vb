' Keeps a library of named formulas as text files under pastaprojeto\TXTs\formulas, one subfolder
' per ComboBox1 entry, and can add the current formula to the calculated fields of the data source
' selected on form1.dash. Each formula is a pair of files: name.ini holds the expression and
' name_descritivo.ini holds its description. Choosing a folder in ComboBox1 lists its formulas in
' ComboBox2. Choosing one of those fills TextBox2 (name), TextBox1 (expression) and TextBox3
' (description), and the save, delete and add actions read those boxes. Save and delete rebuild
' the ComboBox2 list with the same folder scan used on folder selection.
Imports System.IO

Public Class form_formula
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AdicionarNoDatasourceCorrenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdicionarNoDatasourceCorrenteToolStripMenuItem.Click
        ' Acts only when a data source is selected and both the expression and the name are
        ' non-blank; otherwise the click does nothing.
        If (form1.dash.SelectedDataSource Is Nothing = False) And (Trim(TextBox1.Text) <> "") And (Trim(TextBox2.Text) <> "") Then
            Dim fml, nome As String
            Try
                fml = TextBox1.Text
                nome = TextBox2.Text
                ' Names are compared after trimming, so "Total " clashes with "Total". A clash
                ' stops the handler before anything is added.
                For x = 0 To form1.dash.SelectedDataSource.CalculatedFields.Count - 1
                    If Trim(form1.dash.SelectedDataSource.CalculatedFields(x).Name) = Trim(nome) Then
                        MsgBox("Fórmula já existente com este nome no datasource corrente!")
                        Exit Sub
                    End If
                Next
                ' The expression is passed first and the name second. Any exception from the scan
                ' or the add is reported, and the success message is skipped.
                form1.dash.SelectedDataSource.CalculatedFields.Add(fml, nome)
            Catch ex As Exception
                MsgBox("Erro ao adicionar: " + ex.Message)
                Exit Sub
            End Try
            MsgBox("Fórmula adicionada ao datasource corrente!")
        End If
    End Sub

    Private Sub form_formula_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = form1.Icon
        Me.Text = "Fórmulas padrão"
        ' Creates the root folder so the later per-folder creation and scans have a parent.
        If System.IO.Directory.Exists(pastaprojeto + "\TXTs\formulas") = False Then
            System.IO.Directory.CreateDirectory(pastaprojeto + "\TXTs\formulas")
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ComboBox2.Items.Clear()
        ComboBox2.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        ' A selected entry with no folder gets an empty one, so GetFiles below always has a folder
        ' to scan.
        If System.IO.Directory.Exists(pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text) = False Then
            System.IO.Directory.CreateDirectory(pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text)
        End If
        Dim strings As String()
        strings = Directory.GetFiles(pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text)
        Dim pbarra, x, y, a As Integer
        Dim nome As String
        For Each s As String In strings
            y = Len(s)
            nome = s
            ' Scans from the end for the last backslash. Once the scan finds it, each removal of
            ' the first character moves that same backslash to the next position checked, so
            ' characters are dropped until the backslash itself is gone. For "C:\a\f.ini", the
            ' first hit is at 5, five characters are removed, and "f.ini" is left.
            For x = y To 1 Step -1
                pbarra = InStr(Mid(nome, x, 1), "\")
                If pbarra > 0 Then
                    nome = Mid(nome, pbarra + 1)
                End If
            Next
            ' Cuts at the first dot, so "f.ini" becomes "f" and "a.b.ini" becomes "a".
            a = InStr(nome, ".")
            nome = Mid(nome, 1, a - 1)
            ' The case-insensitive match hides the description companion files, so only formula
            ' names are listed.
            If InStr(LCase(nome), "_descritivo") = 0 Then
                ComboBox2.Items.Add(nome)
            End If
        Next
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        If (Trim(TextBox1.Text) <> "") And (Trim(TextBox2.Text) <> "") Then
            Dim email As StreamWriter
            Dim email2 As StreamWriter
            Dim arquivo, arquivo2 As String
            Dim ja_existe As Boolean = False
            ' Checked against the current list before writing, only to choose the message. The
            ' file is overwritten either way.
            For w As Integer = 0 To ComboBox2.Items.Count - 1
                If Trim(ComboBox2.Items.Item(w)) = Trim(TextBox2.Text) Then
                    ja_existe = True
                    Exit For
                End If
            Next
            ' Rejects names that cannot be used as a file name, so the two paths below stay inside
            ' the selected folder.
            If TextBox2.Text.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Or InStr(TextBox2.Text, "\") > 0 Then
                MsgBox("Nome de fórmula inválido!")
                Exit Sub
            End If
            arquivo = pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text + "\" + TextBox2.Text + ".ini"
            ' False means overwrite rather than append, so saving an existing name replaces its
            ' expression.
            email = New StreamWriter(arquivo, False)
            email.WriteLine(TextBox1.Text)
            email.Close()
            ' The description is written even when empty, so each saved formula always has both
            ' files.
            arquivo2 = pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text + "\" + TextBox2.Text + "_descritivo.ini"
            email2 = New StreamWriter(arquivo2, False)
            email2.WriteLine(TextBox3.Text)
            email2.Close()
            ' The list is rebuilt from disk so a newly added name appears.
            ComboBox2.Items.Clear()

            Dim strings As String()
            strings = Directory.GetFiles(pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text)
            Dim pbarra, x, y, a As Integer
            Dim nome As String
            For Each s As String In strings
                y = Len(s)
                nome = s
                For x = y To 1 Step -1
                    pbarra = InStr(Mid(nome, x, 1), "\")
                    If pbarra > 0 Then
                        nome = Mid(nome, pbarra + 1)
                    End If
                Next
                a = InStr(nome, ".")
                nome = Mid(nome, 1, a - 1)
                If InStr(LCase(nome), "_descritivo") = 0 Then
                    ComboBox2.Items.Add(nome)
                End If
            Next
            If ja_existe Then
                MsgBox("Fórmula alterada com sucesso!")
            Else
                MsgBox("Fórmula adicionada com sucesso!")
            End If
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        TextBox2.Text = ComboBox2.Text
        Dim arquivo As String = pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text + "\" + TextBox2.Text + ".ini"
        If File.Exists(arquivo) Then
            ' False turns off byte-order-mark detection. Only the first line is read, so anything
            ' after a line break in the saved expression is not loaded back.
            Dim MeuStreamReader_Sistema As New StreamReader(arquivo, False)
            TextBox1.Text = MeuStreamReader_Sistema.ReadLine()

            MeuStreamReader_Sistema.Close()
        Else
            TextBox1.Text = ""
        End If
        Dim arquivo2 As String = pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text + "\" + TextBox2.Text + "_descritivo.ini"
        ' A formula without a description file shows an empty description instead of the previous
        ' one.
        If File.Exists(arquivo2) Then
            Dim MeuStreamReader_Sistema2 As New StreamReader(arquivo2, False)
            TextBox3.Text = MeuStreamReader_Sistema2.ReadLine()

            MeuStreamReader_Sistema2.Close()
        Else
            TextBox3.Text = ""
        End If

    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        Dim rest As MsgBoxResult
        ' The files to delete are named from TextBox2, so an edit made after selection changes
        ' which files are removed.
        rest = MsgBox("Deseja excluir a formula: " + TextBox2.Text + " ?", MsgBoxStyle.YesNo)
        If rest = MsgBoxResult.Yes Then
            Dim arquivo As String = pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text + "\" + TextBox2.Text + ".ini"
            ' Each file is deleted only if present, so a formula with only one of its two files
            ' can still be removed.
            If File.Exists(arquivo) Then
                File.Delete(arquivo)
            End If
            Dim arquivo2 As String = pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text + "\" + TextBox2.Text + "_descritivo.ini"
            If File.Exists(arquivo2) Then
                File.Delete(arquivo2)
            End If
            Dim arquivo_texto As String = pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text + ".ini"
            ComboBox2.Items.Clear()
            Dim strings As String()
            ' Rescans the folder so the deleted name drops out of the list.
            strings = Directory.GetFiles(pastaprojeto + "\TXTs\formulas\" + ComboBox1.Text)
            Dim pbarra, x, y, a As Integer
            Dim nome As String
            For Each s As String In strings
                y = Len(s)
                nome = s
                For x = y To 1 Step -1
                    pbarra = InStr(Mid(nome, x, 1), "\")
                    If pbarra > 0 Then
                        nome = Mid(nome, pbarra + 1)
                    End If
                Next
                a = InStr(nome, ".")
                nome = Mid(nome, 1, a - 1)
                If InStr(LCase(nome), "_descritivo") = 0 Then
                    ComboBox2.Items.Add(nome)
                End If
            Next
            ' Clears the leftover selection text so the deleted name is no longer shown as chosen.
            ComboBox2.Text = ""
            MsgBox("Excluido com sucesso!")
        End If
    End Sub
End Class
