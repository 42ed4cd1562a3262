' Edits the e-mail settings kept in the INI file at form1.sPath, under a section named after the
' current login. The Load handler fills the subject, body text, two check boxes, the recipient
' list and the tab-page list, then restores the saved selections. salvar writes the same keys back
' under the same section name. The send button saves quietly, hides the form while form1.email
' runs, then shows the form again. novo and excluir change the recipient list, and only excluir
' saves at once.
Imports System.IO

Public Class Form_envia_mail
    Private Sub Form_envia_mail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' The section is the login followed by "_email", or just "_email" when the login is
            ' blank; salvar builds the name the same way, so a login "ana" reads and writes the
            ' section "ana_email".
            Dim btabr As String
            btabr = form1.xlogin & "_email"
            If Trim(form1.xlogin) = "" Then
                btabr = "_email"
            End If
            TextBox17.Text = INIRead(form1.sPath, btabr, "titulo")
            TextBox1.Text = INIRead(form1.sPath, btabr, "texto")
            CheckBox1.Checked = INIRead(form1.sPath, btabr, "cabec", "False", False, False)
            CheckBox2.Checked = INIRead(form1.sPath, btabr, "paisagem", "False", False, False)
            ListBox2.Items.Clear()
            Dim fname As String = form1.pastaprojeto & "\TXTs\alerta.txt"
            Dim login As String
            If File.Exists(fname) Then
                Using objReader As New System.IO.StreamReader(fname)
                Do While objReader.Peek() <> -1
                    login = objReader.ReadLine()
                    If Trim(login) <> "" Then
                        Dim result As String() = Split(login, ";")
                        ' The second ";" field of each non-blank line of alerta.txt is listed; a
                        ' line without one is skipped.
                        If UBound(result) >= 1 Then ListBox2.Items.Add(Trim(result(1)))
                    End If
                Loop
                End Using
            End If
            Dim emails As String
            ' salvar stores the selected recipients joined by ";". Each stored address missing
            ' from the list is appended, and every list item equal (trimmed) to a stored address
            ' is selected, so "a@x;b@x" selects both.
            emails = INIRead(form1.sPath, btabr, "emails")
            Dim i1 As Integer, i2 As Integer, i3 As Integer
            If Trim(emails) <> "" Then
                Dim res2 As String()
                res2 = Split(emails, ";")
                For i1 = 0 To UBound(res2)
                    ' Saved addresses that alerta.txt already lists are not added again.
                    If Not ListBox2.Items.Contains(res2(i1)) Then ListBox2.Items.Add(res2(i1))
                Next
                For i1 = 0 To ListBox2.Items.Count - 1
                    For i3 = 0 To UBound(res2)
                        If Trim(CType(ListBox2.Items(i1), String)) = Trim(res2(i3)) Then
                            ListBox2.SetSelected(i1, True)
                        End If
                    Next
                Next
            End If
            ListBox3.Items.Clear()
            Dim stabpages As String, ntab As Integer
            ' Val of a blank or non-numeric value gives 0, which is raised to 1 so at least tab
            ' page 1 is considered.
            stabpages = INIRead(form1.sPath, projeto, "tabpages", "", False, False)
            ntab = Val(stabpages)
            If ntab = 0 Then
                ntab = 1
            End If
            form1.grava_log("ntab", Trim(ntab), "", "")
            Dim logre As Boolean
            For i2 = 1 To ntab
                logre = False
                Dim login1 As String
                login1 = ""
                ' Tabs are filtered by user only when form1.blogin is set or form1.xlogin is not
                ' blank, and the command line does not contain "enviaemail"; otherwise logre is
                ' set and every named tab page is listed.
                If (form1.blogin = True Or Trim(form1.xlogin) <> "") And InStr(Command(), "enviaemail") = 0 Then
                    form1.grava_log("tabas", Trim(INIRead(form1.sPath, projeto, LoginName & "_tabas", "", False, False)), "", "")
                    ' A "True" value under LoginName followed by "_tabas" lets this user see every
                    ' tab without checking the per-tab user lists.
                    If Trim(INIRead(form1.sPath, projeto, LoginName & "_tabas", "", False, False)) = "True" Then

                        logre = True
                    Else
                        ' When sPath1 names a table under "sqlup", the users come from the
                        ' "usuarios" column of the first row that matches this tab number and
                        ' project. Single quotes in the project name are doubled to keep the SQL
                        ' literal intact.
                        Dim slogin As String = INIRead(form1.sPath1, "section", "sqlup", "", False, False)
                        If Trim(slogin) <> "" Then
                            Dim bsql As String = "Select * from " & slogin & " where tabpages='" & Trim(i2) & "' and projeto='" & Replace(projeto, "'", "''") & "'"
                            Dim conex As Object = oconexao(conexaou, "", tipou, "")
                            Dim drr2 As Object = form1.ExecutaSQLDataReader(bsql, form1.conexaou, tipou, False, conex)
                            If drr2.read Then
                                login1 = drr2("usuarios")
                            End If
                            drr2.Close()
                            conex.Close()
                        Else
                            ' Without a table, a user list still found in sPath is copied to
                            ' form1.pconfigp() and deleted from sPath, so later loads read it
                            ' there. Otherwise the list is read from pconfigp as the "_usuarios",
                            ' "_usuarios1" and "_usuarios2" keys joined with no separator between
                            ' them.
                            login1 = Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(i2) & "_usuarios"))
                            If Trim(login1) <> "" Then
                                INIWrite(form1.pconfigp(), projeto, "tabpages" & Trim(i2) & "_usuarios", login1, False)
                                INIDelete(form1.sPath, projeto, "tabpages" & Trim(i2) & "_usuarios")
                            Else
                                login1 = Trim(INIRead(form1.pconfigp(), projeto, "tabpages" & Trim(i2) & "_usuarios"))

                                Dim login2 = Trim(INIRead(form1.pconfigp(), projeto, "tabpages" & Trim(i2) & "_usuarios1"))
                                Dim login3 = Trim(INIRead(form1.pconfigp(), projeto, "tabpages" & Trim(i2) & "_usuarios2"))
                                login1 = login1 & login2 & login3
                            End If
                        End If
                        If Trim(login1) <> "" Then
                            Dim qlogin As String()
                            Dim i7 As Integer
                            ' The list is split on commas and compared trimmed and lower-cased, so
                            ' "Ana, joao" grants access to LoginName "JOAO".
                            qlogin = Split(login1, ",")
                            For i7 = 0 To UBound(qlogin)
                                If Trim(LCase(qlogin(i7))) = Trim(LCase(LoginName)) Then
                                    logre = True
                                    Exit For
                                End If
                            Next
                        End If


                        form1.grava_log("aba", "tabpages" & Trim(i2) & "_usuarios ", login1 & " status= " & Trim(logre), "")
                    End If
                Else
                    logre = True
                End If
                If logre = True Then
                    ' A tab whose "tabpages" N key is blank is not listed, even when the user may
                    ' see it.
                    If Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(i2), "", False, False)) <> "" Then
                        ListBox3.Items.Add(Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(i2), "", False, False)))
                    End If
                End If
            Next
            Dim tabas As String
            ' Only saved tab names that match a listed tab get selected; names the user can no
            ' longer see are dropped the next time salvar runs.
            tabas = INIRead(form1.sPath, btabr, "abas")
            If Trim(tabas) <> "" Then
                Dim res3 As String()
                res3 = Split(tabas, ";")
                For i1 = 0 To ListBox3.Items.Count - 1
                    For i2 = 0 To UBound(res3)
                        If Trim(CType(ListBox3.Items(i1), String)) = Trim(res3(i2)) Then
                            ListBox3.SetSelected(i1, True)
                            Exit For
                        End If
                    Next
                Next

            End If
        Catch ex As System.Exception
            MsgBox("Erro ao abrir scripts" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' salvar(1) saves without the confirmation box, and the settings are written before
    ''' form1.email is called.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        salvar(1)
        Me.Hide()
        form1.email(-1, "", "")
        Me.Show()
    End Sub

    ''' <summary>
    ''' n = 0 shows the "Dados salvos!" confirmation; any other value saves silently.
    ''' </summary>
    Public Sub salvar(ByVal n As Integer)
        Dim btabr As String
        btabr = form1.xlogin & "_email"
        If Trim(form1.xlogin) = "" Then
            btabr = "_email"
        End If
        INIWrite(form1.sPath, btabr, "titulo", TextBox17.Text, False)
        INIWrite(form1.sPath, btabr, "cabec", CheckBox1.Checked, False)
        INIWrite(form1.sPath, btabr, "paisagem", CheckBox2.Checked, False)
        INIWrite(form1.sPath, btabr, "texto", TextBox1.Text, False)

        Dim s2 As Integer, s3 As Integer, s As String
        s = ""
        ' A ";" goes in front of each item after the first non-blank one, so selecting "a@x" and
        ' "b@x" stores "a@x;b@x", and selecting nothing stores an empty value.
        For s2 = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(s) <> "" Then
                s = s & ";"
            End If
            s = s & ListBox2.SelectedItems(s2)
        Next
        INIWrite(form1.sPath, btabr, "emails", s, False)

        s = ""

        For s3 = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(s) <> "" Then
                s = s & ";"
            End If
            s = s & ListBox3.SelectedItems(s3)
        Next
        INIWrite(form1.sPath, btabr, "abas", s, False)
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
    ''' <summary>
    ''' email starts as "." so the loop runs at least once. Input without "@" shows an error and
    ''' asks again, a blank entry or Cancel ends the loop, and an address with "@" is added once and
    ''' ends it. The new address is saved only when salvar runs next.
    ''' </summary>
    Public Sub novo()
        Dim email As String = "."
        Do While InStr(email, "@") = 0 And Trim(email) <> ""
            email = InputBox("E-mail para adicionar: ")
            If InStr(email, "@") = 0 And Trim(email) <> "" Then
                MsgBox("e-mail inválido!")
            Else
                If Trim(email) <> "" Then
                    ListBox2.Items.Add(email)
                End If
            End If
        Loop
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        salvar(0)
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        excluir()
    End Sub

    ''' <summary>
    ''' The trimmed input must equal the list item exactly, and only the first match is removed.
    ''' salvar(0) runs for any non-blank input, so the confirmation appears even when nothing
    ''' matched.
    ''' </summary>
    Public Sub excluir()
        Dim email As String
        email = InputBox("Qual destinatário deseja excluir: ")
        If Trim(email) <> "" Then
            Dim i2 As Integer
            Dim bysort As Integer = -1
            For i2 = 0 To ListBox2.Items.Count - 1

                If Trim(email) = ListBox2.Items(i2) Then
                    bysort = i2
                    Exit For
                End If

            Next
            If bysort >= 0 Then
                ListBox2.Items.RemoveAt(bysort)
            End If
            salvar(0)
        End If
    End Sub

End Class
