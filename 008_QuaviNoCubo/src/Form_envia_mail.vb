' Loads, edits and saves per-login e-mail settings kept in an INI file: subject, body text, two
' checkbox flags, a recipient list and a list of tab pages. The load handler fills the recipient
' list from a text file plus the saved "emails" key, and fills the tab list from the project's
' tabpages entries filtered by user permission, then reselects the saved choices. salvar writes
' everything back under the same section name, so load and save must build that name the same way.
' The send button saves silently, hides the form while form1.email(-1) runs, then shows it again.
Imports System.IO

Public Class Form_envia_mail
    Private Sub Form_envia_mail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cabe As String = ""

        ' The section is the login followed by "_email", e.g. login "ana" gives "ana_email"; a
        ' blank login falls back to "_email".
        cabe = form1.xlogin + "_email"
        If Trim(form1.xlogin) = "" Then cabe = "_email"

        TextBox17.Text = INIRead(spath, cabe, "titulo")
        TextBox1.Text = INIRead(spath, cabe, "texto")

        CheckBox1.Checked = INIRead(spath, cabe, "cabec", "False", False, False)
        CheckBox2.Checked = INIRead(spath, cabe, "paisagem", "False", False, False)

        ListBox2.Items.Clear()
        Dim arquig As String = Application.StartupPath + "\TXTs\alerta.txt"

        ' When the file is missing, reading is skipped and only the saved addresses fill the list.
        If Not File.Exists(arquig) Then
            GoTo pula
        End If
        Using sR As New StreamReader(arquig)
        While sR.Peek <> -1
            Dim tstrLine = sR.ReadLine
            ' Blank lines jump to the end of the loop body and go on to the next line.
            If Trim(tstrLine) = "" Then GoTo salta
            Dim res() = Split(tstrLine, ";")

            ' Only the second ";" field of each non-blank line is listed; a line without one is
            ' skipped.
            If UBound(res) >= 1 Then ListBox2.Items.Add(Trim(res(1)))
salta:
        End While
        End Using

pula:
        Dim tempes As String = INIRead(spath, cabe, "emails")

        If Trim(tempes) <> "" Then
            Dim res() = Split(tempes, ";")
            For i = 0 To UBound(res)
                ' Saved addresses absent from the file are appended, so addresses added by hand
                ' reappear on the next load.
                If Not ListBox2.Items.Contains(res(i)) Then ListBox2.Items.Add(res(i))
            Next
            ' Each item that equals any saved address after trimming is selected, e.g. saved
            ' "a@x;b@y" reselects both.
            For ii = 0 To ListBox2.Items.Count - 1
                For i = 0 To UBound(res)
                    If Trim(ListBox2.Items(ii)) = Trim(res(i)) Then ListBox2.SetSelected(ii, True)
                Next
            Next
        End If

        ListBox3.Items.Clear()
        ' A missing or non-numeric count gives 0 from Val, which is raised to 1 so that tabpages1
        ' is still checked.
        Dim tabs As Integer = Val(INIRead(spath, projeto, "tabpages", "", False, False))
        If tabs = 0 Then tabs = 1

        For y = 1 To tabs
            Dim bu As Boolean = False
            Dim tempou As String = ""

            ' Permission applies only when identidade is "sim" or a login is set; otherwise every
            ' named tab is listed. Inside, LoginName_tabas set to "True" grants every tab;
            ' otherwise the allowed users come from the table named by sqlup, or from the
            ' tabpagesN_usuarios key when sqlup is blank.
            If INIRead(spath, projeto, "identidade", "", False, False) = "sim" Or Trim(form1.xlogin) <> "" Then
                If Trim(INIRead(spath, projeto, LoginName + "_tabas", "", False, False)) = "True" Then
                    bu = True
                Else
                    Dim sqlup As String = INIRead(spath1, "section", "sqlup", "", False, False)
                    If Trim(sqlup) <> "" Then
                        ' Single quotes in projeto are doubled so they stay inside the SQL
                        ' literal; y is compared as text.
                        Dim SQL = "Select * from " + sqlup + " where tabpages='" + Trim(y) + "' and projeto='" + Replace(projeto, "'", "''") + "'"
                        Dim conex = oconexao(conexaou, "", tipou, "")

                        ' The nested Finally blocks close the reader and then the connection even
                        ' when reading throws.
                        Try
                            Dim rsx = ExecutaSQLDataReader(SQL, conexaou, tipou, False, conex)
                            Try
                                If rsx.read Then
                                    tempou = rsx("usuarios")
                                End If
                            Finally
                                rsx.close()
                            End Try
                        Finally
                            conex.close()
                        End Try
                    Else
                        tempou = Trim(INIRead(spath, projeto, "tabpages" + Trim(y) + "_usuarios"))
                    End If
                    If Trim(tempou) <> "" Then
                        ' The user list is comma-separated; e.g. "ana, joao" with LoginName "joao"
                        ' grants the tab after trimming.
                        Dim res() = Split(tempou, ",")

                        For x = 0 To UBound(res)
                            If Trim(res(x)) = Trim(LoginName) Then
                                bu = True
                                Exit For
                            End If
                        Next
                    End If
                End If
            Else
                bu = True
            End If

            If bu = True Then
                ' Tabs with an empty name are left out, so list positions need not match tab
                ' numbers; selection is restored by name below.
                If Trim(INIRead(spath, projeto, "tabpages" + Trim(y), "", False, False)) <> "" Then ListBox3.Items.Add(Trim(INIRead(spath, projeto, "tabpages" + Trim(y), "", False, False)))
            End If
        Next

        Dim abas As String = INIRead(spath, cabe, "abas")
        If Trim(abas) <> "" Then
            Dim res() = Split(abas, ";")
            For ii = 0 To ListBox3.Items.Count - 1
                For i = 0 To UBound(res)
                    If Trim(ListBox3.Items(ii)) = Trim(res(i)) Then
                        ListBox3.SetSelected(ii, True)
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Argument 1 saves without the confirmation box before the send runs.
        salvar(1)
        Hide()
        form1.email(-1)
        Show()
    End Sub

    ''' <summary>
    ''' n = 0 shows a confirmation; any other value saves silently. Selected items are joined with
    ''' ";", and an empty selection writes an empty value, which load treats as nothing selected.
    ''' </summary>
    Public Sub salvar(ByVal n As Integer)
        Dim cabe As String = ""

        cabe = form1.xlogin + "_email"
        If Trim(form1.xlogin) = "" Then cabe = "_email"

        INIWrite(spath, cabe, "titulo", TextBox17.Text, False)
        INIWrite(spath, cabe, "cabec", CheckBox1.Checked, False)
        INIWrite(spath, cabe, "paisagem", CheckBox2.Checked, False)


        INIWrite(spath, cabe, "texto", TextBox1.Text, False)

        Dim tempes As String = ""
        For i = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(tempes) <> "" Then tempes += ";"
            tempes += ListBox2.SelectedItems(i)
        Next
        INIWrite(spath, cabe, "emails", tempes, False)

        tempes = ""
        For i = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(tempes) <> "" Then tempes += ";"
            tempes += ListBox3.SelectedItems(i)
        Next
        INIWrite(spath, cabe, "abas", tempes, False)

        If n = 0 Then
            MsgBox("Dados salvos!")
        End If
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar(0)
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub NovoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovoToolStripMenuItem.Click
        novo()
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        excluir()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        novo()
    End Sub

    Public Sub novo()
        ' Starting with "." enters the loop; it repeats while the input lacks "@" and is not
        ' blank, so a valid address or a blank/cancelled entry ends it. The new address is only
        ' kept once salvar runs.
        Dim ema As String = "."
        While InStr(ema, "@") = 0 And Trim(ema) <> ""
            ema = InputBox("E-mail para adicionar: ")
            If InStr(ema, "@") = 0 And Trim(ema) <> "" Then
                MsgBox("e-mail inválido!")
            ElseIf Trim(ema) <> "" Then
                ListBox2.Items.Add(ema)
            End If

        End While
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        salvar(0)
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        excluir()
    End Sub

    Public Sub excluir()
        Dim ema As String = InputBox("Qual destinatário deseja excluir: ")
        If Trim(ema) <> "" Then
            Dim ind As Integer = -1
            For i = 0 To ListBox2.Items.Count - 1
                ' Only the input is trimmed and the first exact match is removed; salvar(0) runs
                ' even when nothing matched.
                If Trim(ema) = ListBox2.Items(i) Then
                    ind = i
                    Exit For
                End If
            Next
            If ind >= 0 Then
                ListBox2.Items.RemoveAt(ind)
            End If
            salvar(0)
        End If
    End Sub
End Class
