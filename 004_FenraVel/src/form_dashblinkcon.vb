''' <summary>
''' Links the data source named by Label2's text to desktop and web connections, kept as
''' comma-separated lists in an INI file. On load it reads both keys and preselects matching items
''' in ListBox5 (desktop) and ListBox1 (web). Unir saves the current selections back to those keys,
''' and Excluir deletes both keys after a Yes answer. Items must already be in the lists when Load
''' runs, since only existing items are matched.
''' </summary>
Public Class form_dashblinkcon

    Private Sub form_dashblinkcon_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = nform.Icon
        Me.Text = "Unir Conexões"

        Dim retorno As String = ""
        Dim retorno_2 As String = ""

        ' Each key is Label2's text plus a suffix, in the section named by projeto. The write and
        ' delete handlers build the same names, so all three must change together.
        retorno = INI.INIRead(sPath, projeto, Label2.Text & "_condesktop")
        retorno_2 = INI.INIRead(sPath, projeto, Label2.Text & "_conweb")


        ' A blank value skips preselection. Otherwise "A, B" splits into "A" and " B", and
        ' trimming lets " B" match item "B".
        If Trim(retorno) <> "" Then
            Dim separar() As String
            separar = Split(retorno, ",")


            For I As Integer = 0 To ListBox5.Items.Count - 1
                For X As Integer = 0 To UBound(separar)
                    ' Both sides are trimmed; the match is case-sensitive.
                    If Trim(CStr(ListBox5.Items(I))) = Trim(separar(X)) Then
                        ' Define como selecionado
                        ListBox5.SetSelected(I, True)
                        ' This leaves only the inner loop, so the next list item is still checked.
                        Exit For
                    End If
                Next
            Next
        End If

        If Trim(retorno_2) <> "" Then
            Dim separar() As String
            separar = Split(retorno_2, ",")


            For I As Integer = 0 To ListBox1.Items.Count - 1
                For X As Integer = 0 To UBound(separar)
                    If Trim(CStr(ListBox1.Items(I))) = Trim(separar(X)) Then
                        ' Define como selecionado
                        ListBox1.SetSelected(I, True)
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub

    Private Sub UnirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnirToolStripMenuItem.Click

        Dim phrase As String = ""
        For Each item In ListBox5.SelectedItems

            ' A comma goes before every item but the first, giving "A,B". With nothing selected,
            ' an empty value is written and the key is kept.
            If Trim(phrase) <> "" Then
                phrase = phrase & ","
            End If

            phrase = phrase & item.ToString
        Next


        INI.INIWrite(sPath, projeto, Label2.Text & "_condesktop", phrase, False)

        Dim phrase_2 As String = ""
        For Each item In ListBox1.SelectedItems

            If Trim(phrase_2) <> "" Then
                phrase_2 = phrase_2 & ","
            End If

            phrase_2 = phrase_2 & item.ToString
        Next


        INI.INIWrite(sPath, projeto, Label2.Text & "_conweb", phrase_2, False)

        MsgBox("Conexões vinculadas ao datasource: " & Label2.Text)

    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click

        If MsgBox("Deseja desvincular as conexões do datasource: " & Label2.Text, vbYesNo) = vbYes Then
            INI.INIDelete(sPath, projeto, Label2.Text & "_condesktop")
            INI.INIDelete(sPath, projeto, Label2.Text & "_conweb")

            MsgBox("Conexões desvinculadas ao datasource: " & Label2.Text)
        End If


    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
