' Keeps a library of named formulas as text files under pastaprojeto\TXTs\formulas, with one
' subfolder per ComboBox1 entry, and can push the current formula into the dashboard's selected
' data source as a calculated field. Each formula is a pair of files: name.ini holds the
' expression from TextBox1, and name_descritivo.ini holds the description from TextBox3. Choosing
' a folder in ComboBox1 fills ComboBox2 with formula names, and choosing a name loads both files
' into the text boxes. Saving and deleting rewrite the files and then rebuild ComboBox2 the same
' way. TextBox2 holds the formula name that every action uses.
Imports System.IO
Imports DevExpress.XtraEditors

Public Class form_formula
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AdicionarNoDatasourceCorrenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdicionarNoDatasourceCorrenteToolStripMenuItem.Click
        ' And does not short-circuit, so all three tests run. The branch needs a selected data
        ' source plus a non-blank expression and name; otherwise the click silently does nothing.
        If Not nform.dash.SelectedDataSource Is Nothing And Trim(TextBox1.Text) <> "" And Trim(TextBox2.Text) <> "" Then
            Try
                Dim m_expr As String = TextBox1.Text
                Dim m_name As String = TextBox2.Text
                ' Names are compared after Trim, so "Total " clashes with an existing "Total". A
                ' clash exits before anything is added.
                For ii As Integer = 0 To nform.dash.SelectedDataSource.CalculatedFields.Count - 1 Step 1
                    If Trim(nform.dash.SelectedDataSource.CalculatedFields.Item(ii).Name) = Trim(m_name) Then
                        MsgBox("Fórmula já existente com este nome no datasource corrente!")
                        Exit Sub
                    End If
                Next
                nform.dash.SelectedDataSource.CalculatedFields.Add(m_expr, m_name)
            Catch ex As Exception
                MsgBox("Erro ao adicionar: " & ex.Message)
                Exit Sub
            End Try
            ' Reached only when no duplicate was found and Add did not throw, because both of
            ' those paths exit first.
            MsgBox("Fórmula adicionada ao datasource corrente!")
        End If
    End Sub

    Private Sub form_formula_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = nform.Icon
        Me.Text = "Fórmulas padrão"
        ' Creating the base folder here lets the later GetFiles calls and file writes beneath it
        ' rely on it existing.
        If Directory.Exists(pastaprojeto & "\TXTs\formulas") = False Then
            Directory.CreateDirectory(pastaprojeto & "\TXTs\formulas")
        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Clearing every field keeps a formula loaded from the previous folder from being saved
        ' into the new one.
        ComboBox2.Items.Clear()
        ComboBox2.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        ' Creating the chosen folder means GetFiles below finds an empty folder for a new category
        ' instead of failing.
        If Directory.Exists(pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text) = False Then
            Directory.CreateDirectory(pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text)
        End If
        For Each nome_arq As String In Directory.GetFiles(pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text)
            Dim ii As Integer
            ' jj tests a single character, so it is 0 or 1. Each separator met while scanning from
            ' the end trims one leading character from nome_arq, which strips the directory part,
            ' as in "C:\f\a.ini" ending as "a.ini".
            For ii = Len(nome_arq) To 1 Step -1
                Dim jj As Integer
                ' Mono gives the last separator as "/": it counts as "\" too.
                jj = InStr(Replace(Mid(nome_arq, ii, 1), "/", "\"), "\", CompareMethod.Binary)
                If jj > 0 Then
                    nome_arq = Mid(nome_arq, jj + 1)
                End If
            Next
            ' The name is cut at the first dot, so "vendas.ini" lists as "vendas" and "a.b.ini"
            ' lists as "a".
            Dim iii As Integer = InStr(nome_arq, ".", CompareMethod.Binary)
            nome_arq = Mid(nome_arq, 1, iii - 1)

            ' LCase makes the match case-insensitive, hiding the description companions so each
            ' formula is listed once.
            If InStr(LCase(nome_arq), "_descritivo", CompareMethod.Binary) = 0 Then
                ComboBox2.Items.Add(New String(nome_arq))
            End If

        Next
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        If Trim(TextBox1.Text) <> "" And Trim(TextBox2.Text) <> "" Then
            Dim existeitem As Boolean = False
            ' existeitem is taken before writing and only chooses the final message. A name
            ' already listed means its files are overwritten.
            For ii As Integer = 0 To ComboBox2.Items.Count - 1 Step 1
                If Trim(ComboBox2.Items.Item(ii)) = Trim(TextBox2.Text) Then
                    existeitem = True
                    Exit For
                End If
            Next

            ' Rejecting invalid file-name characters and "\" keeps the name from leaving the
            ' category folder or breaking the paths built below.
            If TextBox2.Text.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Or InStr(TextBox2.Text, "\") > 0 Then
                MsgBox("Nome de fórmula inválido!")
                Exit Sub
            End If

            Dim arquivo As String = pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text & "\" & TextBox2.Text & ".ini"
            Dim reader As StreamWriter
            ' False means overwrite, so saving under an existing name replaces its expression
            ' rather than appending to it.
            reader = New StreamWriter(arquivo, False)
            reader.WriteLine(TextBox1.Text)
            reader.Close()

            Dim arquivo_descritivo As String = pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text & "\" & TextBox2.Text & "_descritivo.ini"
            Dim reader_descritivo As StreamWriter
            reader_descritivo = New StreamWriter(arquivo_descritivo, False)
            reader_descritivo.WriteLine(TextBox3.Text)
            reader_descritivo.Close()


            ' The list is rebuilt from disk with the same name extraction as
            ' ComboBox1_SelectedIndexChanged, so a new formula appears without reselecting the
            ' folder.
            ComboBox2.Items.Clear()
            For Each nome_arq As String In Directory.GetFiles(pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text)
                Dim ii As Integer
                For ii = Len(nome_arq) To 1 Step -1
                    Dim jj As Integer
                    jj = InStr(Replace(Mid(nome_arq, ii, 1), "/", "\"), "\", CompareMethod.Binary)
                    If jj > 0 Then
                        nome_arq = Mid(nome_arq, jj + 1)
                    End If
                Next
                Dim iii As Integer = InStr(nome_arq, ".", CompareMethod.Binary)
                nome_arq = Mid(nome_arq, 1, iii - 1)

                If InStr(LCase(nome_arq), "_descritivo", CompareMethod.Binary) = 0 Then
                    ComboBox2.Items.Add(New String(nome_arq))
                End If
            Next

            If existeitem = True Then
                MsgBox("Fórmula alterada com sucesso!")
            Else
                MsgBox("Fórmula adicionada com sucesso!")
            End If

        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' The selected name drives both file paths. ReadLine restores only the first line of each
        ' file, and a missing file clears its box instead of keeping stale text.
        TextBox2.Text = ComboBox2.Text
        Dim arquivo As String = pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text & "\" & TextBox2.Text & ".ini"
        If File.Exists(arquivo) = True Then
            Dim reader As StreamReader
            ' The False argument turns off encoding detection from byte-order marks.
            reader = New StreamReader(arquivo, False)
            TextBox1.Text = reader.ReadLine
            reader.Close()
        Else
            TextBox1.Text = ""
        End If

        Dim arquivo_descritivo As String = pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text & "\" & TextBox2.Text & "_descritivo.ini"
        If File.Exists(arquivo_descritivo) = True Then
            Dim reader_descritivo As StreamReader
            reader_descritivo = New StreamReader(arquivo_descritivo, False)
            TextBox3.Text = reader_descritivo.ReadLine
            reader_descritivo.Close()
        Else
            TextBox3.Text = ""
        End If

    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        ' Deletion uses the name in TextBox2, not the ComboBox2 selection, so an edited name
        ' deletes that name's files if they exist.
        If MsgBox("Deseja excluir a formula: " & TextBox2.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim arquivo As String = pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text & "\" & TextBox2.Text & ".ini"
            If File.Exists(arquivo) = True Then
                File.Delete(arquivo)
            End If

            Dim arquivo_descritivo As String = pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text & "\" & TextBox2.Text & "_descritivo.ini"
            If File.Exists(arquivo_descritivo) = True Then
                File.Delete(arquivo_descritivo)
            End If


            ' Rebuilding the list drops the deleted name, but the text boxes keep their contents,
            ' so saving again would recreate the formula.
            ComboBox2.Items.Clear()
            For Each nome_arq As String In Directory.GetFiles(pastaprojeto & "\TXTs\formulas\" & ComboBox1.Text)
                Dim ii As Integer
                For ii = Len(nome_arq) To 1 Step -1
                    Dim jj As Integer
                    jj = InStr(Replace(Mid(nome_arq, ii, 1), "/", "\"), "\", CompareMethod.Binary)
                    If jj > 0 Then
                        nome_arq = Mid(nome_arq, jj + 1)
                    End If
                Next
                Dim iii As Integer = InStr(nome_arq, ".", CompareMethod.Binary)
                nome_arq = Mid(nome_arq, 1, iii - 1)

                If InStr(LCase(nome_arq), "_descritivo", CompareMethod.Binary) = 0 Then
                    ComboBox2.Items.Add(New String(nome_arq))
                End If
            Next
            ComboBox2.Text = ""
            MsgBox("Excluido com sucesso!")
        End If
    End Sub
End Class
